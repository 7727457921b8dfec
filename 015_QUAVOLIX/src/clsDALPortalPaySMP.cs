/*
 * Reads rows from the vwPortalPaySMP view into a typed DataTable that the caller supplies, using
 * three stored procedures: one filtered by a primary key, one by a foreign key and one with no
 * filter. Each method gets a connection string from clsConnection, opens its own SqlConnection,
 * runs the procedure, loads the reader into the passed table and closes the connection. The bool
 * result reports whether the table holds rows after loading. Exceptions are rethrown rather than
 * returned as false. No state is kept between calls, so the methods can be called in any order.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using BELNETIX;

namespace BELNETIX
{
    public class clsDALPortalPaySMP
    {
      

        /// <summary>
        /// SelectRow:   Selects one row from the vwPortalPaySMP view
        /// </summary>
        public bool SelectRow(int vintPK, ref dstxPortalPaySMP.vwPortalPaySMPDataTable rdtPortalPaySMP)
        {
            // The return value of GetConnectionString becomes the starting result, and later steps
            // can only lower it to false, so true means that call succeeded and the table holds
            // rows.
            bool blnSuccess = true;
            string strStoredProcedure = "";
            string strConn = "";
            try
            {
                clsConnection Conn = new clsConnection();
                blnSuccess = Conn.GetConnectionString(ref strConn);
                SqlConnection cnn = new SqlConnection(strConn);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strStoredProcedure = "spxSelectPortalPaySMP";
                cmd.CommandText = strStoredProcedure;
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cmd.Connection = cnn;
                cnn.Open();
                // DataTable.Load adds the reader's rows to the rows already in the table, and
                // merges them by primary key when the table defines one, so pass an empty table to
                // see only this query's rows.
                rdtPortalPaySMP.Load(cmd.ExecuteReader());

                // This count also includes rows that were in the table before the call, so a table
                // that was not empty on entry gives true even when the procedure returns nothing.
                if (rdtPortalPaySMP.Rows.Count == 0)
                {
                    blnSuccess = false;
                }


                cnn.Close();

            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                // The flag set here is never returned, because the exception is rethrown; callers
                // must catch it to learn of connection or procedure failures.
                blnSuccess = false;
                throw;
            }
            catch (System.Exception exc)
            {
                blnSuccess = false;
                throw;
            }

            return blnSuccess;
        }    // End SelectRow


     
      

        public bool SelectRowByPay(int vintFK, ref dstxPortalPaySMP.vwPortalPaySMPDataTable rdtPortalPaySMP)
        {
            bool blnSuccess = true;
            string strStoredProcedure = "";
            string strConn = "";
            try
            {
                clsConnection Conn = new clsConnection();
                blnSuccess = Conn.GetConnectionString(ref strConn);
                SqlConnection cnn = new SqlConnection(strConn);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strStoredProcedure = "spxSelectPortalPaySMPByPay";
                cmd.CommandText = strStoredProcedure;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                rdtPortalPaySMP.Load(cmd.ExecuteReader());

                if (rdtPortalPaySMP.Rows.Count == 0)
                {
                    blnSuccess = false;
                }


                cnn.Close();

            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnSuccess = false;
                throw;
            }
            catch (System.Exception exc)
            {
                blnSuccess = false;
                throw;
            }

            return blnSuccess;
        }    // End SelectRowByPay

        /// <summary>
        /// SelectRows:   Selects all of the rows from the vwPortalPaySMP view
        /// </summary>
        public bool SelectRows(ref dstxPortalPaySMP.vwPortalPaySMPDataTable rdtPortalPaySMP)
        {
            bool blnSuccess = true;
            string strStoredProcedure = "";
            string strConn = "";
            try
            {
                clsConnection Conn = new clsConnection();
                blnSuccess = Conn.GetConnectionString(ref strConn);
                SqlConnection cnn = new SqlConnection(strConn);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // No parameters are added, so the procedure's whole result set is loaded; false
                // means the view returned nothing and the table was empty on entry.
                strStoredProcedure = "spxSelectPortalPaySMPAll";
                cmd.CommandText = strStoredProcedure;
                cmd.Connection = cnn;
                cnn.Open();
                rdtPortalPaySMP.Load(cmd.ExecuteReader());

                if (rdtPortalPaySMP.Rows.Count == 0)
                {
                    blnSuccess = false;
                }

                cnn.Close();

            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnSuccess = false;
                throw;
            }
            catch (System.Exception exc)
            {
                blnSuccess = false;
                throw;
            }
            return blnSuccess;
        }    // End SelectRows

    }
}
