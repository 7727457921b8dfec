/*
 * Passes connection lookups straight through to the data-layer connection class. Each method
 * creates a new instance of it, forwards the ref output (plus an INI file name for three of the
 * four methods), and returns its success flag. Results come back only through the ref string, and
 * exceptions are rethrown with a bare throw, keeping their original stack.
 */
using System;
using BELNETIX;
using DraleRix.Generic;
using System.Data.SqlClient;
using DraleRix.Generic;

namespace CALDATIX
{
    public class clsConnection
    {
        /// <summary>
        /// Fills rstrConnection from the data layer; no file name is passed, so the data layer
        /// decides the source.
        /// </summary>
        public bool GetConnectionString(ref string rstrConnection)
        {
            bool blnRetVal = true;

            BELNETIX.clsConnection objDALConnection = new BELNETIX.clsConnection();

            try
            {
                blnRetVal = objDALConnection.GetConnectionString(ref rstrConnection);
            }
            catch (SqlException sqlex)
            {
                // The method always leaves through the rethrow, so this false is never returned.
                blnRetVal = false;
                throw;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Reads the database name from the named INI file into rstrDatabaseName; the output comes
        /// first and the file name second, as in the other INI readers.
        /// </summary>
        public bool GetDatabasename(ref string rstrDatabaseName, string vstrINIFileName)
        {
            bool blnRetVal = true;

            BELNETIX.clsConnection objDALConnection = new BELNETIX.clsConnection();

            try
            {
                blnRetVal = objDALConnection.GetDatabaseNameFromINIFile(ref rstrDatabaseName, vstrINIFileName);
            }
            catch (SqlException sqlex)
            {
                blnRetVal = false;
                throw;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw;
            }

            return blnRetVal;

        }

        /// <summary>
        /// Reads the data-layer namespace text from the named INI file into rstrDALNamespace.
        /// </summary>
        public bool GetDALNamespace(ref string rstrDALNamespace, string vstrINIFileName)
        {

            bool blnRetVal = true;

            BELNETIX.clsConnection objDALConnection = new BELNETIX.clsConnection();

            try
            {
                blnRetVal = objDALConnection.GetDALNamespaceFromINIFile(ref rstrDALNamespace, vstrINIFileName);
            }
            catch (SqlException sqlex)
            {
                blnRetVal = false;
                throw;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Reads the business-layer namespace text from the named INI file into rstrBLLNamespace.
        /// </summary>
        public bool GetBLLNamespace(ref string rstrBLLNamespace, string vstrINIFileName)
        {

            bool blnRetVal = true;

            BELNETIX.clsConnection objDALConnection = new BELNETIX.clsConnection();

            try
            {
                blnRetVal = objDALConnection.GetBLLNamespaceFromINIFile(ref rstrBLLNamespace, vstrINIFileName);
            }
            catch (SqlException sqlex)
            {
                blnRetVal = false;
                throw;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw;
            }

            return blnRetVal;

        }

    }
}
