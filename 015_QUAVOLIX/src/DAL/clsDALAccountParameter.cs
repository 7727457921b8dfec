/*
 * Adds the parameters for one account row to a stored-procedure command in a fixed order: the key
 * on Update, then the credential link, the account type and the identifier. Each nullable column
 * is checked with IsNull before its typed property is read, and the method either returns true or
 * throws.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using QUAVOLIX.Datasets.Standard;

namespace QUAVOLIX
{
    /// <summary>
    /// Fills the tblAccount procedure parameters from one typed row. A null column is sent as
    /// 0, an empty string, false or the default date, never as DBNull.
    /// </summary>
    internal class clsDALAccountParameter
    {
        public bool SetParameter(ref SqlCommand rcmd, dstAccount.tblAccountRow vdrAccount, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnFunctionOK = true;
            try
            {
                // Only Update sends the key; the insert procedure does not declare @lngPK.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrAccount.lngPKAccount;
                }
                // IsNull must come before the typed property is read, because reading a typed
                // column that holds DBNull throws. A null link reaches the procedure as 0, so the
                // procedure cannot tell it apart from a stored 0.
                if (vdrAccount.IsNull("lngFKCredential"))
                {
                    rcmd.Parameters.Add("@lngFKCredential", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKCredential", SqlDbType.Int).Value = vdrAccount.lngFKCredential;
                }
                if (vdrAccount.IsNull("lngenmAccountType"))
                {
                    rcmd.Parameters.Add("@lngenmAccountType", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmAccountType", SqlDbType.Int).Value = vdrAccount.lngenmAccountType;
                }
                // Example: on Insert with lngFKCredential 7, lngenmAccountType 2 and strIdentifier
                // null, the command carries @lngFKCredential = 7, @lngenmAccountType = 2 and
                // @strIdentifier = "".
                if (vdrAccount.IsNull("strIdentifier"))
                {
                    rcmd.Parameters.Add("@strIdentifier", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strIdentifier", SqlDbType.NVarChar).Value = vdrAccount.strIdentifier;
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
