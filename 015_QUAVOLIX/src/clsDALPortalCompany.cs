/*
 * Reads portal company rows into a typed view table supplied by the caller, using stored
 * procedures. The procedures return all rows, one row by key, or the rows pending upload,
 * optionally filtered by company or by section. Every method follows the same steps: get the
 * connection string from clsConnection, open a new connection, run the procedure, load its reader
 * into the table, then close. The result is false when the table is empty after loading, or when
 * the connection-string lookup returned false. Database errors and other errors are rethrown to
 * the caller.
 */
using System;
using System.Data;
using System.Data.SqlClient;


using BELNETIX;

namespace BELNETIX
{
    public class clsDALPortalCompany
    {
        public bool SelectRowsPendingUpload(ref dstxPortalCompany.vwPortalCompanyDataTable rdtPortalCompany)
        {
            bool flgSuccess = true;

            String strStoredProcedureName = "";
            String strConnection = "";

            try
            {
                clsConnection objConnection = new clsConnection();
                // The result starts as the value of the lookup and can only become false after
                // this. A lookup returning false with three rows loaded still gives false; true
                // needs both a true lookup and at least one row.
                flgSuccess = objConnection.GetConnectionString(ref strConnection);

                SqlConnection objDALConnection = new SqlConnection(strConnection);
                SqlCommand objDALCommand = new SqlCommand();
                // With CommandType.StoredProcedure, CommandText is taken as the procedure name and
                // any added parameters are passed to it by name.
                objDALCommand.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spxSelectPortalCompanyPendingUpload";
                objDALCommand.CommandText = strStoredProcedureName;
                objDALCommand.Connection = objDALConnection;
                objDALConnection.Open();

                // DataTable.Load adds the reader's rows to any rows the table already holds,
                // merging by primary key where the table has one. So the count below measures the
                // combined total, not only what the procedure returned.
                rdtPortalCompany.Load(objDALCommand.ExecuteReader());

                // An empty table is reported as false, the same value a false connection-string
                // lookup produces, and no exception is raised.
                if (rdtPortalCompany.Rows.Count == 0)
                {
                    flgSuccess = false;
                }

                objDALConnection.Close();
            }
            catch (SqlException ex)
            {
                // Both handlers rethrow, so a failing open or execute reaches the caller as the
                // original exception and no value is returned.
                flgSuccess = false;
                throw;
            }
            catch (Exception ex)
            {
                flgSuccess = false;
                throw;
            }
            return flgSuccess;
        }

        public bool SelectRowsPendingUploadByCompany(int vlngPKCompany, ref dstxPortalCompany.vwPortalCompanyDataTable rdtPortalCompany)
        {
            bool flgSuccess = true;

            String strStoredProcedureName = "";
            String strConnection = "";

            try
            {
                clsConnection objConnection = new clsConnection();
                flgSuccess = objConnection.GetConnectionString(ref strConnection);

                SqlConnection objDALConnection = new SqlConnection(strConnection);
                SqlCommand objDALCommand = new SqlCommand();
                objDALCommand.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spxSelectPortalCompanyPendingUploadByCompany";
                objDALCommand.CommandText = strStoredProcedureName;
                objDALCommand.Parameters.Add("@lngPKCompany", SqlDbType.Int).Value = vlngPKCompany;
                objDALCommand.Connection = objDALConnection;
                objDALConnection.Open();

                rdtPortalCompany.Load(objDALCommand.ExecuteReader());

                if (rdtPortalCompany.Rows.Count == 0)
                {
                    flgSuccess = false;
                }

                objDALConnection.Close();
            }
            catch (SqlException ex)
            {
                flgSuccess = false;
                throw;
            }
            catch (Exception ex)
            {
                flgSuccess = false;
                throw;
            }
            return flgSuccess;
        }


        /// <summary>
        /// Fills the extended view table from the section-filtered procedure, like the other
        /// methods.
        /// </summary>
        public bool SelectRowsPendingUploadBySection(int vlngFKSection, ref dstxPortalCompany.vwPortalCompanyDataTable rdtPortalCompany)
        {
            // The section key goes to @lngFKSection. The flow, the empty-table rule and the
            // rethrow match the company variant.
            bool flgSuccess = true;

            String strStoredProcedureName = "";
            String strConnection = "";

            try
            {
                clsConnection objConnection = new clsConnection();
                flgSuccess = objConnection.GetConnectionString(ref strConnection);

                SqlConnection objDALConnection = new SqlConnection(strConnection);
                SqlCommand objDALCommand = new SqlCommand();
                objDALCommand.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spxSelectPortalCompanyPendingUploadBySection";
                objDALCommand.CommandText = strStoredProcedureName;
                objDALCommand.Parameters.Add("@lngFKSection", SqlDbType.Int).Value = vlngFKSection;
                objDALCommand.Connection = objDALConnection;
                objDALConnection.Open();

                rdtPortalCompany.Load(objDALCommand.ExecuteReader());

                if (rdtPortalCompany.Rows.Count == 0)
                {
                    flgSuccess = false;
                }

                objDALConnection.Close();
            }
            catch (SqlException ex)
            {
                flgSuccess = false;
                throw;
            }
            catch (Exception ex)
            {
                flgSuccess = false;
                throw;
            }
            return flgSuccess;
        }

        public bool SelectRow(int vintPK, ref dstxPortalCompany.vwPortalCompanyDataTable rdtPortalCompany)
        {
            bool flgSuccess = true;
            String strStoredProcedureName = "";
            String strConnection = "";

            try
            {
                clsConnection objConnection = new clsConnection();
                flgSuccess = objConnection.GetConnectionString(ref strConnection);
                SqlConnection objDALConnection = new SqlConnection(strConnection);
                SqlCommand objDALCommand = new SqlCommand();
                objDALCommand.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spxSelectPortalCompany";
                objDALCommand.CommandText = strStoredProcedureName;
                // The argument is bound as a SqlDbType.Int parameter, so it is sent as a typed
                // value rather than built into the command text.
                objDALCommand.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                objDALCommand.Connection = objDALConnection;
                objDALConnection.Open();

                rdtPortalCompany.Load(objDALCommand.ExecuteReader());

                if (rdtPortalCompany.Rows.Count == 0)
                {
                    flgSuccess = false;
                }

                objDALConnection.Close();
            }
            catch (SqlException ex)
            {
                flgSuccess = false;
                throw;
            }
            catch (Exception ex)
            {
                flgSuccess = false;
                throw;
            }
            return flgSuccess;
        }

        /// <summary>
        /// Loads every company row through the all-rows procedure, with no parameters. False here
        /// means either the procedure returned nothing into a table that started empty, or the
        /// connection-string lookup returned false.
        /// </summary>
        public bool SelectRows(ref dstxPortalCompany.vwPortalCompanyDataTable rdtPortalCompany)
        {
            bool flgSuccess = true;

            String strStoredProcedureName = "";
            String strConnection = "";

            try
            {
                clsConnection objConnection = new clsConnection();
                flgSuccess = objConnection.GetConnectionString(ref strConnection);

                SqlConnection objDALConnection = new SqlConnection(strConnection);
                SqlCommand objDALCommand = new SqlCommand();
                objDALCommand.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spxSelectPortalCompanyAll";
                objDALCommand.CommandText = strStoredProcedureName;
                objDALCommand.Connection = objDALConnection;
                objDALConnection.Open();

                rdtPortalCompany.Load(objDALCommand.ExecuteReader());

                if (rdtPortalCompany.Rows.Count == 0)
                {
                    flgSuccess = false;
                }

                objDALConnection.Close();
            }
            catch (SqlException ex)
            {
                flgSuccess = false;
                throw;
            }
            catch (Exception ex)
            {
                flgSuccess = false;
                throw;
            }
            return flgSuccess;
        }
    }
}
