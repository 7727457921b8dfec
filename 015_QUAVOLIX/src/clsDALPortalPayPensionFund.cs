/*
 * Reads pension fund rows linked to pay records through three stored procedures: one by primary
 * key, one by pay foreign key and one for all rows. Each method gets a connection string from
 * clsConnection and builds its own connection. It loads the reader into the table the caller
 * passes by ref, and returns false when that table is empty afterwards. No state is shared between
 * calls, so they can be made in any order.
 */
using System;
using System.Data.SqlClient;
using System.Data;

using BELNETIX;

namespace BELNETIX
{
    public class clsDALPortalPayPensionFund
    {
        #region Custom Methods
        /// <summary>
        /// Loads the row whose key matches vintPK. The result starts as the GetConnectionString
        /// result and is forced to false only when the table is empty after loading, so a false
        /// connection-string result with rows present still returns false.
        /// </summary>
        public bool SelectRow(int vintPK, ref dstxPortalPayPensionFund.vwPortalPayPensionFundDataTable rdtPortalPayPensionFund)
        {
            bool blnRowFound = true;
            string strObjectName = "";
            string strConnString = "";
            try
            {
                clsConnection objCon = new clsConnection();
                // If the lookup returns false without throwing, the flag already reads false here
                // and the query still runs with whatever string came back.
                blnRowFound = objCon.GetConnectionString(ref strConnString);
                SqlConnection conn = new SqlConnection(strConnString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strObjectName = "spxSelectPortalPayPensionFund";
                cmd.CommandText = strObjectName;
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cmd.Connection = conn;
                // The using block disposes the connection even when Open or the reader throws, so
                // the Close inside only matters on the normal path.
                using (conn)
                {
                    conn.Open();
                    // DataTable.Load merges into rows already in the table, so the count below
                    // includes them: a table holding 2 rows before the call yields true even if
                    // the procedure returns none.
                    rdtPortalPayPensionFund.Load(cmd.ExecuteReader());
                    if (rdtPortalPayPensionFund.Rows.Count == 0)
                    {
                        blnRowFound = false;
                    }
                    conn.Close();
                }
            }
            catch (SqlException)
            {
                blnRowFound = false;
                // The flag set just above never reaches the caller, because the exception
                // propagates and the return is skipped; callers must catch errors rather than test
                // for false.
                throw;
            }
            catch (Exception)
            {
                blnRowFound = false;
                throw;
            }

            return blnRowFound;
        }

        public bool SelectRowByPay(int vintFK, ref dstxPortalPayPensionFund.vwPortalPayPensionFundDataTable rdtPortalPayPensionFund)
        {
            bool blnRowFound = true;
            string strObjectName = "";
            string strConnString = "";
            try
            {
                clsConnection objCon = new clsConnection();
                blnRowFound = objCon.GetConnectionString(ref strConnString);
                SqlConnection conn = new SqlConnection(strConnString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strObjectName = "spxSelectPortalPayPensionFundByPay";
                cmd.CommandText = strObjectName;
                cmd.Parameters.Add("@lngFKPay", SqlDbType.Int).Value = vintFK;
                cmd.Connection = conn;
                using (conn)
                {
                    conn.Open();
                    rdtPortalPayPensionFund.Load(cmd.ExecuteReader());
                    if (rdtPortalPayPensionFund.Rows.Count == 0)
                    {
                        blnRowFound = false;
                    }
                    conn.Close();
                }
            }
            catch (SqlException)
            {
                blnRowFound = false;
                throw;
            }
            catch (Exception)
            {
                blnRowFound = false;
                throw;
            }

            return blnRowFound;
        }

        /// <summary>
        /// Loads every row with no parameters; an empty result returns false, not an exception.
        /// </summary>
        public bool SelectRows(ref dstxPortalPayPensionFund.vwPortalPayPensionFundDataTable rdtPortalPayPensionFund)
        {
            bool blnRowFound = true;
            string strObjectName = "";
            string strConnString = "";
            try
            {
                clsConnection objCon = new clsConnection();
                blnRowFound = objCon.GetConnectionString(ref strConnString);
                SqlConnection conn = new SqlConnection(strConnString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strObjectName = "spxSelectPortalPayPensionFundAll";
                cmd.CommandText = strObjectName;
                cmd.Connection = conn;
                using (conn)
                {
                    conn.Open();
                    rdtPortalPayPensionFund.Load(cmd.ExecuteReader());
                    if (rdtPortalPayPensionFund.Rows.Count == 0)
                    {
                        blnRowFound = false;
                    }
                    conn.Close();
                }
            }
            catch (SqlException)
            {
                blnRowFound = false;
                throw;
            }
            catch (Exception)
            {
                blnRowFound = false;
                throw;
            }

            return blnRowFound;
        }
        #endregion
    }
}
