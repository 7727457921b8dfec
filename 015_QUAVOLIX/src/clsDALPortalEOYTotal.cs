/*
 * Reads PortalEOYTotal rows from SQL Server stored procedures into a typed view table that the
 * caller supplies. Each method gets a connection string from clsConnection, opens a SqlConnection
 * inside a using block, runs one stored procedure with at most one parameter, and loads the reader
 * into the table passed by ref. The boolean result reports whether that table holds any rows
 * afterwards. Database and other errors are rethrown to the caller and are not turned into false.
 * No state is kept between calls: each call opens and disposes its own connection.
 */
using System;

namespace BELNETIX
{
    public class clsDALPortalEOYTotal
    {
        /// <summary>
        /// Loads the row keyed by vintPK. Returns false if the table is empty after loading;
        /// otherwise it returns whatever GetConnectionString returned.
        /// </summary>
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
                // The result of GetConnectionString becomes the default return value. Only the
                // empty-table check below overwrites it, so a false from here is still returned
                // even when rows load.
                blnReturn = clsConn.GetConnectionString(ref strConn);
                // The using block disposes the connection even if Open, ExecuteReader or Load
                // throws. The explicit Close inside it runs only on the normal path.
                using (System.Data.SqlClient.SqlConnection cnn =
                    new System.Data.SqlClient.SqlConnection(strConn))
                {

                System.Data.SqlClient.SqlCommand cmd =
                    new System.Data.SqlClient.SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQL = "spxSelectPortalEOYTotal";

                cmd.CommandText = strSQL;

                // The key is sent as a 32-bit SqlDbType.Int, which matches the int parameter.
                cmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value =
                    vintPK;

                cmd.Connection = cnn;
                cnn.Open();
                // DataTable.Load merges into whatever the caller's table already holds, so the
                // count checked next includes earlier rows. For example, a table passed in with 3
                // rows and a query that returns none still yields true.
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
                // Both handlers rethrow, so this assignment never reaches the caller; a failure
                // surfaces as the exception.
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
        /// Same flow as SelectRow but with no parameter, so the table receives every row that
        /// spxSelectPortalEOYTotalAll returns.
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
                using (System.Data.SqlClient.SqlConnection cnn =
                    new System.Data.SqlClient.SqlConnection(strConn))
                {

                System.Data.SqlClient.SqlCommand cmd =
                    new System.Data.SqlClient.SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQL = "spxSelectPortalEOYTotalAll";

                cmd.CommandText = strSQL;
                cmd.Connection = cnn;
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
        /// Filters by a 64-bit portal company key. It fills the same vwPortalEOYTotalDataTable
        /// type, here through the parameter rdtPortalOYTotal.
        /// </summary>
        public bool SelectRowsPendingUploadByWFKPortalCompany(
            long vlngWFKPortalCompany,
            ref dstxPortalEOYTotal.vwPortalEOYTotalDataTable rdtPortalOYTotal)
        {
            bool blnReturn;
            string strSQL = "";
            string strConn = "";


            blnReturn = true;
            try
            {
                clsConnection clsConn = new clsConnection();
                blnReturn = clsConn.GetConnectionString(ref strConn);
                using (System.Data.SqlClient.SqlConnection cnn =
                    new System.Data.SqlClient.SqlConnection(strConn))
                {

                System.Data.SqlClient.SqlCommand cmd =
                    new System.Data.SqlClient.SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQL = "spxSelectPortalEOYTotalsPendingUploadByWFKCompany";

                cmd.CommandText = strSQL;

                // A long maps to SqlDbType.BigInt, so values beyond the int range reach the
                // procedure unchanged.
                cmd.Parameters.Add("@lngWFKPortalCompany", System.Data.SqlDbType.BigInt).Value =
                    vlngWFKPortalCompany;

                cmd.Connection = cnn;
                cnn.Open();
                // As in SelectRow, rows already in the table count toward the check below.
                rdtPortalOYTotal.Load(cmd.ExecuteReader());
                if (rdtPortalOYTotal.Rows.Count == 0)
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
        /// Takes an int despite the lng prefix and passes it as SqlDbType.Int to the procedure that
        /// filters pending rows by company.
        /// </summary>
        public bool SelectRowsPendingUploadByCompany(
            int vlngFKCompany,
            ref dstxPortalEOYTotal.vwPortalEOYTotalDataTable rdtPortalEOYTotals)
        {
            bool blnReturn;
            string strSQL = "";
            string strConn = "";


            blnReturn = true;
            try
            {
                clsConnection clsConn = new clsConnection();
                blnReturn = clsConn.GetConnectionString(ref strConn);
                using (System.Data.SqlClient.SqlConnection cnn =
                    new System.Data.SqlClient.SqlConnection(strConn))
                {

                System.Data.SqlClient.SqlCommand cmd =
                    new System.Data.SqlClient.SqlCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strSQL = "spxSelectPortalEOYTotalPendingUploadByFKCompany";

                cmd.CommandText = strSQL;

                cmd.Parameters.Add("@lngFKCompany", System.Data.SqlDbType.Int).Value =
                    vlngFKCompany;

                cmd.Connection = cnn;
                cnn.Open();
                // False here means the table is still empty after loading. It does not distinguish
                // "no pending rows" from "no rows in the table at all".
                rdtPortalEOYTotals.Load(cmd.ExecuteReader());
                if (rdtPortalEOYTotals.Rows.Count == 0)
                {
                    blnReturn = false; //no rows found
                }
                cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException)
            {
                // The exception propagates after this, so the caller never observes this false.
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
