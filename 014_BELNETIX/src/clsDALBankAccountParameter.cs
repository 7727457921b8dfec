using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
    /// <summary>
    /// Fills the tblBankAccount procedure parameters from one typed row. A null column is sent as
    /// 0, an empty string, false or the default date, never as DBNull.
    /// </summary>
    internal class clsDALBankAccountParameter
    {
        /// <summary>
        /// Returns true once all parameters are added; failures are thrown.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstBankAccount.tblBankAccountRow vdrBankAccount, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnFunctionOK = true;
            try
            {
                // Only Update sends the key; the insert procedure does not declare @lngPK.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrBankAccount.lngPKBankAccount;
                }
                if (vdrBankAccount.IsNull("lngFKLUBank"))
                {
                    rcmd.Parameters.Add("@lngFKLUBank", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUBank", SqlDbType.Int).Value = vdrBankAccount.lngFKLUBank;
                }
                if (vdrBankAccount.IsNull("strBankAccountName"))
                {
                    rcmd.Parameters.Add("@strBankAccountName", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strBankAccountName", SqlDbType.NVarChar).Value = vdrBankAccount.strBankAccountName;
                }
            }
            catch (SqlException err)
            {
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
