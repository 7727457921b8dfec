/*
 * Loads rows from SQL Server stored procedures into typed tables the caller supplies, following
 * the same sequence as clsDALPortalEOYTotal: connection string from clsConnection, one stored
 * procedure call, DataTable.Load, and a boolean that is false when the table ends up empty.
 * SelectRow and SelectRows call the same PortalEOYTotal procedures and fill the same
 * vwPortalEOYTotalDataTable type as that class. The two pending-upload methods read into
 * vwPortalLocationDataTable. Here the SqlConnection is built before the command is configured and
 * is wrapped in a using block only just before it is opened.
 */
using System;

namespace BELNETIX
{
    public class clsDALPortalLocation
    {
        public bool SelectRow(
        int vintPK,
        ref dstxPortalEOYTotal.vwPortalEOYTotalDataTable rdtPortalEOYTotal)
        {
            bool blnReturn;
            string strSQL = "";
            string strConn = "";


            blnReturn = true;
            try
            {
                clsConnection clsConn = new clsConnection();
                // This return value stands as the method's result unless the empty-table check
                // replaces it with false.
                blnReturn = clsConn.GetConnectionString(ref strConn);
                // The connection is created here but disposed only by the using block further
                // down. Nothing in between opens it, so if command setup throws, no open
                // connection is left behind.
                System.Data.SqlClient.SqlConnection cnn =
                    new System.Data.SqlClient.SqlConnection(strConn);

                System.Data.SqlClient.SqlCommand cmd =
                    new System.Data.SqlClient.SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQL = "spxSelectPortalEOYTotal";

                cmd.CommandText = strSQL;

                cmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value =
                    vintPK;

                cmd.Connection = cnn;
                // Using an existing variable still disposes it when the block exits, including
                // when Open, ExecuteReader or Load throws.
                using (cnn)
                {
                    cnn.Open();
                    // Load merges into rows the caller's table already holds, and the count below
                    // includes them.
                    rdtPortalEOYTotal.Load(cmd.ExecuteReader());
                    if (rdtPortalEOYTotal.Rows.Count == 0)
                    {
                        blnReturn = false; //no rows found
                    }
                    cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException)
            {
                // Rethrown immediately, so a caller sees the SqlException rather than a false
                // result.
                blnReturn = false;
                throw;
            }
            catch (Exception)
            {
                blnReturn = false;
                throw;
            }


            return blnReturn;
        }

        /// <summary>
        /// Loads every row from spxSelectPortalEOYTotalAll; false only if the table is empty
        /// afterwards.
        /// </summary>
        public bool SelectRows(
        ref dstxPortalEOYTotal.vwPortalEOYTotalDataTable rdtPortalEOYTotal)
        {
            bool blnReturn;
            string strSQL = "";
            string strConn = "";


            blnReturn = true;
            try
            {
                clsConnection clsConn = new clsConnection();
                blnReturn = clsConn.GetConnectionString(ref strConn);
                System.Data.SqlClient.SqlConnection cnn =
                    new System.Data.SqlClient.SqlConnection(strConn);

                System.Data.SqlClient.SqlCommand cmd =
                    new System.Data.SqlClient.SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQL = "spxSelectPortalEOYTotalAll";

                cmd.CommandText = strSQL;
                cmd.Connection = cnn;
                using (cnn)
                {
                    cnn.Open();
                    rdtPortalEOYTotal.Load(cmd.ExecuteReader());
                    if (rdtPortalEOYTotal.Rows.Count == 0)
                    {
                        blnReturn = false; //no rows found
                    }
                    cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException)
            {
                blnReturn = false;
                throw;
            }
            catch (Exception)
            {
                blnReturn = false;
                throw;
            }


            return blnReturn;
        }


        /// <summary>
        /// Loads the location rows pending upload for an int company key sent as SqlDbType.Int.
        /// </summary>
        public bool SelectRowsPendingUploadByCompany(
            int vlngFKCompany,
            ref dstxPortalLocation.vwPortalLocationDataTable rdtPortalLocation)
        {
            bool blnReturn;
            string strSQL = "";
            string strConn = "";


            blnReturn = true;
            try
            {
                clsConnection clsConn = new clsConnection();
                // A false result from GetConnectionString is returned even if rows load, because
                // only the empty check below writes false again.
                blnReturn = clsConn.GetConnectionString(ref strConn);
                System.Data.SqlClient.SqlConnection cnn =
                    new System.Data.SqlClient.SqlConnection(strConn);

                System.Data.SqlClient.SqlCommand cmd =
                    new System.Data.SqlClient.SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQL = "spxSelectPortalLocationPendingUploadByFKCompany";

                cmd.CommandText = strSQL;

                cmd.Parameters.Add("@lngFKCompany", System.Data.SqlDbType.Int).Value =
                    vlngFKCompany;

                cmd.Connection = cnn;
                using (cnn)
                {
                    cnn.Open();
                    // Rows already in rdtPortalLocation count toward the check below. For example,
                    // an empty query result on a table pre-filled with 2 rows still returns true.
                    rdtPortalLocation.Load(cmd.ExecuteReader());
                    if (rdtPortalLocation.Rows.Count == 0)
                    {
                        blnReturn = false; //no rows found
                    }
                    cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException)
            {
                // The flag is cleared but the exception is rethrown, so the return statement is
                // never reached on failure.
                blnReturn = false;
                throw;
            }
            catch (Exception)
            {
                blnReturn = false;
                throw;
            }


            return blnReturn;
        }

        /// <summary>
        /// Same as SelectRowsPendingUploadByCompany but keyed by a long, sent as SqlDbType.BigInt
        /// to spxSelectPortalLocationPendingUploadByWFKCompany.
        /// </summary>
        public bool SelectRowsPendingUploadByWFKPortalCompany(
            long vlngWFKPortalCompany,
            ref dstxPortalLocation.vwPortalLocationDataTable rdtPortalLocation)
        {
            bool blnReturn;
            string strSQL = "";
            string strConn = "";


            blnReturn = true;
            try
            {
                clsConnection clsConn = new clsConnection();
                blnReturn = clsConn.GetConnectionString(ref strConn);
                System.Data.SqlClient.SqlConnection cnn =
                    new System.Data.SqlClient.SqlConnection(strConn);

                System.Data.SqlClient.SqlCommand cmd =
                    new System.Data.SqlClient.SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQL = "spxSelectPortalLocationPendingUploadByWFKCompany";

                cmd.CommandText = strSQL;

                cmd.Parameters.Add("@lngWFKPortalCompany", System.Data.SqlDbType.BigInt).Value =
                    vlngWFKPortalCompany;

                cmd.Connection = cnn;
                // Disposal is guaranteed from here on; the command built above stays attached to
                // this connection.
                using (cnn)
                {
                    cnn.Open();
                    rdtPortalLocation.Load(cmd.ExecuteReader());
                    if (rdtPortalLocation.Rows.Count == 0)
                    {
                        // Reached only when the table, including any rows it had before the call,
                        // is still empty.
                        blnReturn = false; //no rows found
                    }
                    cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException)
            {
                // The exception propagates to the caller; the method returns a value only when
                // loading succeeds.
                blnReturn = false;
                throw;
            }
            catch (Exception)
            {
                blnReturn = false;
                throw;
            }


            return blnReturn;
        }


    }
}
