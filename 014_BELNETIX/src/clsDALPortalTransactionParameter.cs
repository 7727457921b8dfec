/*
 * Copies one tblPortalTransaction row onto a stored-procedure command as named parameters, testing
 * each column with IsNull before reading its typed property. The DAL's insert and update methods
 * call it just before the command executes.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
    /// <summary>
    /// Fills the tblPortalTransaction procedure parameters from one typed row. A null column is sent as
    /// 0, an empty string, false or the default date, never as DBNull.
    /// </summary>
    internal class clsDALPortalTransactionParameter
    {
        /// <summary>
        /// Returns true once all parameters are added; failures are thrown.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstPortalTransaction.tblPortalTransactionRow vdrPortalTransaction, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnFunctionOK = true;
            try
            {
                // Only Update sends the key; the insert procedure does not declare @lngPK.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // Reading lngPKPortalTransaction needs a non-null key, so a row passed for
                    // update must already carry its key.
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrPortalTransaction.lngPKPortalTransaction;
                }
                // The typed property of a generated DataSet row throws StrongTypingException when
                // the column holds DBNull, so each column is tested by name first.
                if (vdrPortalTransaction.IsNull("lngFKUser"))
                {
                    // The procedure receives 0 here, the same value as an explicit user key of 0,
                    // so the two cases cannot be told apart on its side.
                    rcmd.Parameters.Add("@lngFKUser", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKUser", SqlDbType.Int).Value = vdrPortalTransaction.lngFKUser;
                }
                if (vdrPortalTransaction.IsNull("strURI"))
                {
                    // No size is given, so SqlClient sizes each NVarChar parameter from the length
                    // of its value.
                    rcmd.Parameters.Add("@strURI", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strURI", SqlDbType.NVarChar).Value = vdrPortalTransaction.strURI;
                }
                if (vdrPortalTransaction.IsNull("strDataSent"))
                {
                    rcmd.Parameters.Add("@strDataSent", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strDataSent", SqlDbType.NVarChar).Value = vdrPortalTransaction.strDataSent;
                }
                if (vdrPortalTransaction.IsNull("strDataReceived"))
                {
                    rcmd.Parameters.Add("@strDataReceived", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strDataReceived", SqlDbType.NVarChar).Value = vdrPortalTransaction.strDataReceived;
                }
                if (vdrPortalTransaction.IsNull("strToken"))
                {
                    rcmd.Parameters.Add("@strToken", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strToken", SqlDbType.NVarChar).Value = vdrPortalTransaction.strToken;
                }
            }
            catch (SqlException err)
            {
                blnFunctionOK = false;
                // The exception leaves SetParameter and reaches the insert or update method before
                // its command executes.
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
