/*
 * Fills a SqlCommand's parameters from a tblQPortalTransaction typed row for the insert or update
 * procedures. @lngPK is added only when the operation is Update, and the six other values are
 * always added. A null column is sent as 0 for the two int columns and as an empty string for the
 * four text columns. The command is changed in place through the ref parameter, and any exception
 * is rethrown to the caller instead of giving a false result.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using BELNETIX;
using DraleRix;
namespace BELNETIX
{
    class clsDALQPortalTransactionParameter
    {

     
        /// <summary>
        /// Modified: October 27, 2020
        /// 
        /// Changes:
        /// 1. Added @strToken parameter.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstQPortalTransaction.tblQPortalTransactionRow vdrQPortalTransaction, clsEnum.enmSQLOperation venmSQLOperation)
        {
            
            // The flag changes only inside the catch blocks, and both of them rethrow, so any
            // value this method returns is true.
            bool bolSetParameter = true;

            try
            {
                //PK is needed only to update row
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // lngPKQPortalTransaction is read only for Update, so a row being inserted
                    // does not need a key value.
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrQPortalTransaction.lngPKQPortalTransaction;
                }

                // IsNull looks the column up by name before the typed property is read, because
                // reading a typed property over DBNull throws. The name must match a column in the
                // table, or IsNull itself throws.
                if (vdrQPortalTransaction.IsNull("lngenmWebAPIMethod"))
                {
                    // Substituting 0 means the procedure receives 0 rather than DBNull for a
                    // missing method value.
                    rcmd.Parameters.Add("@lngenmWebAPIMethod", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmWebAPIMethod", SqlDbType.Int).Value = vdrQPortalTransaction.lngenmWebAPIMethod;
                }

                if (vdrQPortalTransaction.IsNull("strStatus"))
                {
                    // An empty string rather than DBNull is sent for a null status. The token and
                    // error columns below get the same treatment, so the procedure cannot tell a
                    // null value from an empty one.
                    rcmd.Parameters.Add("@strStatus", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strStatus", SqlDbType.NVarChar).Value = vdrQPortalTransaction.strStatus;
                }

                if (vdrQPortalTransaction.IsNull("strToken"))
                {
                    rcmd.Parameters.Add("@strToken", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strToken", SqlDbType.NVarChar).Value = vdrQPortalTransaction.strToken;
                }

                if (vdrQPortalTransaction.IsNull("strErrorCode"))
                {
                    rcmd.Parameters.Add("@strErrorCode", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strErrorCode", SqlDbType.NVarChar).Value = vdrQPortalTransaction.strErrorCode;
                }

                if (vdrQPortalTransaction.IsNull("strErrorMessage"))
                {
                    rcmd.Parameters.Add("@strErrorMessage", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strErrorMessage", SqlDbType.NVarChar).Value = vdrQPortalTransaction.strErrorMessage;
                }

                if (vdrQPortalTransaction.IsNull("lngenmTransactionLocation"))
                {
                    // A null location is sent as 0, in the same way as the method column above.
                    rcmd.Parameters.Add("@lngenmTransactionLocation", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmTransactionLocation", SqlDbType.Int).Value = vdrQPortalTransaction.lngenmTransactionLocation;
                }

            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                // The exception is rethrown, so parameters added before the failure stay on rcmd,
                // and the caller receives the exception rather than false.
                bolSetParameter = false;
                throw;
            }
            catch (System.Exception exc)
            {
                bolSetParameter = false;
                throw;
            }

            return bolSetParameter;
        }

      

    }


}
