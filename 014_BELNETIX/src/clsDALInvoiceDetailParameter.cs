/*
 * Copies one invoice detail row into a SqlCommand that the caller passes by reference, adding one
 * typed parameter for each column. Integer keys and the pay period are sent as Int, the
 * description as NVarChar and the amount as Float. The operation argument decides only whether the
 * row's own key is added as @lngPK. The connection, the execution and the command's lifetime all
 * stay with the caller.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
    /// <summary>
    /// Fills the invoice detail procedure parameters from one typed row. A null column is sent as
    /// 0, an empty string, false or the default date, never as DBNull.
    /// </summary>
    internal class clsDALInvoiceDetailParameter
    {
        /// <summary>
        /// Returns true once all parameters are added; failures are thrown.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstInvoiceDetail.tblInvoiceDetailRow vdrInvoiceDetail, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnFunctionOK = true;
            try
            {
                // Only Update sends the key; the insert procedure does not declare @lngPK.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // The key is read without an IsNull check, unlike every column that follows
                    // it.
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrInvoiceDetail.lngPKInvoiceDetail;
                }
                // Each column is checked by name before its typed property is read, because a
                // value-typed getter cannot hand back null. A detail row with no invoice key
                // therefore goes out as @lngFKInvoice = 0.
                if (vdrInvoiceDetail.IsNull("lngFKInvoice"))
                {
                    rcmd.Parameters.Add("@lngFKInvoice", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKInvoice", SqlDbType.Int).Value = vdrInvoiceDetail.lngFKInvoice;
                }
                if (vdrInvoiceDetail.IsNull("strDescription"))
                {
                    // The NVarChar parameter is added without a size, so SqlClient infers the size
                    // from the string's length. A null description arrives at the procedure as an
                    // empty string rather than NULL.
                    rcmd.Parameters.Add("@strDescription", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strDescription", SqlDbType.NVarChar).Value = vdrInvoiceDetail.strDescription;
                }
                if (vdrInvoiceDetail.IsNull("dblAmount"))
                {
                    // Float corresponds to a .NET double, and the int 0 is converted to it when
                    // the command runs. A line with dblAmount 12.5 sends 12.5, and a null amount
                    // sends 0.
                    rcmd.Parameters.Add("@dblAmount", SqlDbType.Float).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblAmount", SqlDbType.Float).Value = vdrInvoiceDetail.dblAmount;
                }
                if (vdrInvoiceDetail.IsNull("lngFKEmployee"))
                {
                    rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = vdrInvoiceDetail.lngFKEmployee;
                }
                if (vdrInvoiceDetail.IsNull("lngFKAdditionDeduction"))
                {
                    rcmd.Parameters.Add("@lngFKAdditionDeduction", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKAdditionDeduction", SqlDbType.Int).Value = vdrInvoiceDetail.lngFKAdditionDeduction;
                }
                if (vdrInvoiceDetail.IsNull("lngFKBillingRate"))
                {
                    rcmd.Parameters.Add("@lngFKBillingRate", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKBillingRate", SqlDbType.Int).Value = vdrInvoiceDetail.lngFKBillingRate;
                }
                if (vdrInvoiceDetail.IsNull("lngFKPayAdditionDeduction"))
                {
                    rcmd.Parameters.Add("@lngFKPayAdditionDeduction", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPayAdditionDeduction", SqlDbType.Int).Value = vdrInvoiceDetail.lngFKPayAdditionDeduction;
                }
                // Only the name @lngPayPeriod has to match the procedure's declaration. For a
                // stored procedure call, the parameter's position in the collection does not
                // matter. A null pay period is sent as 0.
                if (vdrInvoiceDetail.IsNull("lngPayPeriod"))
                {
                    rcmd.Parameters.Add("@lngPayPeriod", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngPayPeriod", SqlDbType.Int).Value = vdrInvoiceDetail.lngPayPeriod;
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
