/*
 * Reads pension fund rows for the portal through SQL Server stored procedures and fills a typed
 * view table that the caller supplies. Each public method follows the same path: ask clsConnection
 * for a connection string, open a new SqlConnection, run one procedure with at most one integer
 * parameter, load the reader into the caller's table, and close the connection. The class keeps no
 * state between calls, so the methods can be called in any order. Each method returns true only
 * when the connection string call reported success and the table holds rows afterwards, and it
 * rethrows any exception to the caller.
 */
using System;
using System.Linq;

namespace BELNETIX
{
    /// <summary>
    /// Holds no fields, and every method creates its own clsConnection and SqlConnection, so one
    /// instance can be reused or a new one made for each call.
    /// </summary>
    public class clsDALPortalEmployeePensionFund
    {
        #region Select
        /// <summary>
        /// Select the PortalEmployeePensionFund - using the primary key - pk.
        /// </summary>
        public bool SelectRow(int vintPK, ref dstxPortalEmployeePensionFund.vwPortalEmployeePensionFundDataTable rdtPortalEmployeePensionFund)
        {
            // Starts as true but is replaced at once by the result of the connection string call,
            // so that result decides the outcome unless the table turns out to be empty.
            bool blnFoundRecord = true;
            string strSQL = "";
            string strConnction = "";

            try
            {
                clsConnection ObjConn = new clsConnection();
                // The string is filled through the ref argument. The bool returned here becomes
                // the method's result when rows are found, so a false here gives false even after
                // a successful load.
                blnFoundRecord = ObjConn.GetConnectionString(ref strConnction);

                System.Data.SqlClient.SqlConnection cnnDB = new System.Data.SqlClient.SqlConnection(strConnction);
                System.Data.SqlClient.SqlCommand cmdDB = new System.Data.SqlClient.SqlCommand();
                cmdDB.CommandType = System.Data.CommandType.StoredProcedure;
                strSQL = "spxSelectPortalEmployeePensionFund";
                cmdDB.CommandText = strSQL;
                // The procedure receives the key as its @lngPK argument. For example,
                // SelectRow(42, ref dt) asks for the row whose key is 42.
                cmdDB.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;
                cmdDB.Connection = cnnDB;
                cnnDB.Open();

                // DataTable.Load adds to the rows already in the table, merging on a primary key
                // if one is defined. The count below therefore includes any rows the caller loaded
                // before this call.
                rdtPortalEmployeePensionFund.Load(cmdDB.ExecuteReader());
                // An empty result, such as a key with no matching row, makes the method return
                // false without raising an error.
                if (rdtPortalEmployeePensionFund.Rows.Count == 0)
                {
                    blnFoundRecord = false;
                }
                cnnDB.Close();
            }
            catch (System.Data.SqlClient.SqlException)
            {
                blnFoundRecord = false;
                // Setting the flag does not reach the caller because the exception is rethrown
                // with its original stack trace, so callers must catch SQL errors themselves.
                throw;
            }
            catch (Exception)
            {
                blnFoundRecord = false;
                throw;
            }
            return blnFoundRecord;
        }

        /// <summary>
        /// Select all PortalEmployeePensionFund from the database.
        /// </summary>
        public bool SelectRows(ref dstxPortalEmployeePensionFund.vwPortalEmployeePensionFundDataTable rdtPortalEmployeePensionFund)
        {
            bool blnFoundRecord = true;
            string strSQL = "";
            string strConnction = "";

            try
            {
                clsConnection ObjConn = new clsConnection();
                blnFoundRecord = ObjConn.GetConnectionString(ref strConnction);

                System.Data.SqlClient.SqlConnection cnnDB = new System.Data.SqlClient.SqlConnection(strConnction);
                System.Data.SqlClient.SqlCommand cmdDB = new System.Data.SqlClient.SqlCommand();
                cmdDB.CommandType = System.Data.CommandType.StoredProcedure;
                // This procedure takes no parameters, and every row it selects is loaded into the
                // caller's table in memory.
                strSQL = "spxSelectPortalEmployeePensionFundAll";
                cmdDB.CommandText = strSQL;
                cmdDB.Connection = cnnDB;
                cnnDB.Open();

                rdtPortalEmployeePensionFund.Load(cmdDB.ExecuteReader());
                // As in SelectRow, false here means the table is still empty after the load, not
                // that the query failed.
                if (rdtPortalEmployeePensionFund.Rows.Count == 0)
                {
                    blnFoundRecord = false;
                }
                cnnDB.Close();
            }
            catch (System.Data.SqlClient.SqlException)
            {
                blnFoundRecord = false;
                throw;
            }
            catch (Exception)
            {
                blnFoundRecord = false;
                throw;
            }
            return blnFoundRecord;
        }

        /// <summary>
        /// Select all pending PortalEmployeePensionFund from the database.
        /// </summary>
        public bool SelectRowsPendingUploadByEmployee( int vlngFKEmployee, ref dstxPortalEmployeePensionFund.vwPortalEmployeePensionFundDataTable rdtPortalEmployeePensionFund)
        {
            bool blnFoundRecord = true;
            string strSQL = "";
            string strConnction = "";

            try
            {
                clsConnection ObjConn = new clsConnection();
                blnFoundRecord = ObjConn.GetConnectionString(ref strConnction);

                System.Data.SqlClient.SqlConnection cnnDB = new System.Data.SqlClient.SqlConnection(strConnction);
                System.Data.SqlClient.SqlCommand cmdDB = new System.Data.SqlClient.SqlCommand();
                cmdDB.CommandType = System.Data.CommandType.StoredProcedure;
                // Filters by employee, with the employee key passed as @lngFKEmployee below.
                strSQL = "spxSelectPortalEmployeePensionFundPendingUploadByEmployee";
                cmdDB.CommandText = strSQL;
                // The cast to object only boxes the int for the Value property and does not change
                // what the procedure receives.
                cmdDB.Parameters.Add("@lngFKEmployee", System.Data.SqlDbType.Int).Value = (object)vlngFKEmployee;
                cmdDB.Connection = cnnDB;
                cnnDB.Open();

                rdtPortalEmployeePensionFund.Load(cmdDB.ExecuteReader());
                if (rdtPortalEmployeePensionFund.Rows.Count == 0)
                {
                    blnFoundRecord = false;
                }
                cnnDB.Close();
            }
            catch (System.Data.SqlClient.SqlException)
            {
                blnFoundRecord = false;
                throw;
            }
            catch (Exception)
            {
                blnFoundRecord = false;
                throw;
            }
            return blnFoundRecord;
        }

        /// <summary>
        /// Select all pending PortalEmployeePensionFund from the database.
        /// </summary>
        public bool SelectRowsPendingUploadByCompany(int vlngFKCompany, ref dstxPortalEmployeePensionFund.vwPortalEmployeePensionFundDataTable rdtPortalEmployeePensionFund)
        {
            bool blnFoundRecord = true;
            string strSQL = "";
            string strConnction = "";

            try
            {
                clsConnection ObjConn = new clsConnection();
                blnFoundRecord = ObjConn.GetConnectionString(ref strConnction);

                System.Data.SqlClient.SqlConnection cnnDB = new System.Data.SqlClient.SqlConnection(strConnction);
                System.Data.SqlClient.SqlCommand cmdDB = new System.Data.SqlClient.SqlCommand();
                cmdDB.CommandType = System.Data.CommandType.StoredProcedure;
                // Same flow as the employee variant, except that the procedure is given a company
                // key in @lngFKCompany instead of an employee key.
                strSQL = "spxSelectPortalEmployeePensionFundPendingUploadByCompany";
                cmdDB.CommandText = strSQL;
                cmdDB.Parameters.Add("@lngFKCompany", System.Data.SqlDbType.Int).Value = (object)vlngFKCompany;
                cmdDB.Connection = cnnDB;
                cnnDB.Open();

                rdtPortalEmployeePensionFund.Load(cmdDB.ExecuteReader());
                if (rdtPortalEmployeePensionFund.Rows.Count == 0)
                {
                    blnFoundRecord = false;
                }
                cnnDB.Close();
            }
            catch (System.Data.SqlClient.SqlException)
            {
                blnFoundRecord = false;
                throw;
            }
            catch (Exception)
            {
                blnFoundRecord = false;
                throw;
            }
            // Returns true only when the connection string call succeeded and the table holds at
            // least one row. Errors never reach this line because they are rethrown.
            return blnFoundRecord;
        }
        #endregion
    }
}
