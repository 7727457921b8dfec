/*
 * Prepares the caller's SqlCommand from one tblTempP14P60NI row by adding Int parameters for its
 * company, employee and user keys, with the primary key first when updating. Nothing is executed
 * here; the caller runs the command.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
    /// <summary>
    /// Fills the tblTempP14P60NI procedure parameters from one typed row. A null column is sent as
    /// 0, an empty string, false or the default date, never as DBNull.
    /// </summary>
    internal class clsDALTempP14P60NIParameter
    {
        /// <summary>
        /// Parameters are appended to the existing collection, so the command should not already
        /// carry these names.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstTempP14P60NI.tblTempP14P60NIRow vdrTempP14P60NI, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnFunctionOK = true;
            try
            {
                // Only Update sends the key; the insert procedure does not declare @lngPK.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrTempP14P60NI.lngPKTempP14P60NI;
                }
                // Checking IsNull first avoids the StrongTypingException the typed getter throws
                // on DBNull.
                if (vdrTempP14P60NI.IsNull("lngFKCompany"))
                {
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vdrTempP14P60NI.lngFKCompany;
                }
                // Example: an Update of a row with no employee sends @lngPK, @lngFKCompany,
                // @lngFKEmployee = 0 and @lngFKUser, which is four parameters.
                if (vdrTempP14P60NI.IsNull("lngFKEmployee"))
                {
                    rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = vdrTempP14P60NI.lngFKEmployee;
                }
                // Null becomes 0, so the procedure cannot tell a missing user from user 0.
                if (vdrTempP14P60NI.IsNull("lngFKUser"))
                {
                    rcmd.Parameters.Add("@lngFKUser", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKUser", SqlDbType.Int).Value = vdrTempP14P60NI.lngFKUser;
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

            // Any failure leaves through a rethrow, so a normal return is always true.
            return blnFunctionOK;
        }
    }
}
