/*
 * Appends one customer row's values to a SqlCommand that the caller supplies and then executes as
 * an insert or update procedure. The key is added first, on Update only. Company, customer code
 * and customer name follow, giving three parameters on insert and four on update.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
    /// <summary>
    /// Fills the customer procedure parameters from one typed row. A null column is sent as
    /// 0, an empty string, false or the default date, never as DBNull.
    /// </summary>
    internal class clsDALCustomerParameter
    {
        public bool SetParameter(ref SqlCommand rcmd, dstCustomer.tblCustomerRow vdrCustomer, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnFunctionOK = true;
            try
            {
                // Only Update sends the key; the insert procedure does not declare @lngPK.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrCustomer.lngPKCustomer;
                }
                // The column is checked by name first, since reading the typed property of a null
                // column throws rather than yielding a default.
                if (vdrCustomer.IsNull("lngFKCompany"))
                {
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vdrCustomer.lngFKCompany;
                }
                // Code and name are defaulted independently: a row with a null code and the name
                // "North" sends @strCustomerCode as an empty string and @strCustomerName as
                // "North".
                if (vdrCustomer.IsNull("strCustomerCode"))
                {
                    rcmd.Parameters.Add("@strCustomerCode", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strCustomerCode", SqlDbType.NVarChar).Value = vdrCustomer.strCustomerCode;
                }
                if (vdrCustomer.IsNull("strCustomerName"))
                {
                    rcmd.Parameters.Add("@strCustomerName", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strCustomerName", SqlDbType.NVarChar).Value = vdrCustomer.strCustomerName;
                }
            }
            catch (SqlException err)
            {
                // Both catch blocks clear the flag and then rethrow, so a caller never receives
                // false from this method.
                blnFunctionOK = false;
                throw err;
            }
            catch (Exception err)
            {
                blnFunctionOK = false;
                throw err;
            }

            return blnFunctionOK;
        }
    }
}
