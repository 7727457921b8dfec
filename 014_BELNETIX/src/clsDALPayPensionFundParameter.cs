/*
 * Maps one typed tblPayPensionFund row onto a stored-procedure command for clsDALPayPensionFund's
 * insert and update methods, which call SetParameter after setting CommandText and before
 * executing. Parameters are added in a fixed order: the key only for Update, then five integer
 * foreign keys, a bit flag and two floats, each named after its column with an @ prefix. Every
 * column is tested with IsNull first, because the typed row's property getter throws
 * StrongTypingException on DBNull.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
    /// <summary>
    /// Fills the tblPayPensionFund procedure parameters from one typed row. A null column is sent as
    /// 0, an empty string, false or the default date, never as DBNull.
    /// </summary>
    internal class clsDALPayPensionFundParameter
    {
        /// <summary>
        /// Returns true once all parameters are added; failures are thrown.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstPayPensionFund.tblPayPensionFundRow vdrPayPensionFund, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnFunctionOK = true;
            try
            {
                // Only Update sends the key; the insert procedure does not declare @lngPK.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // The key itself is read without an IsNull check, so an Update row must have
                    // lngPKPayPensionFund set; a DBNull key throws StrongTypingException.
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrPayPensionFund.lngPKPayPensionFund;
                }
                if (vdrPayPensionFund.IsNull("lngFKAEGroup"))
                {
                    rcmd.Parameters.Add("@lngFKAEGroup", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKAEGroup", SqlDbType.Int).Value = vdrPayPensionFund.lngFKAEGroup;
                }
                if (vdrPayPensionFund.IsNull("lngFKLUPensionSchemeType"))
                {
                    rcmd.Parameters.Add("@lngFKLUPensionSchemeType", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUPensionSchemeType", SqlDbType.Int).Value = vdrPayPensionFund.lngFKLUPensionSchemeType;
                }
                // Example: a row with lngFKPay null and dblEEContribution 12.5 sends @lngFKPay = 0
                // and @dblEEContribution = 12.5, so the procedure receives a null and a stored 0
                // as the same value.
                if (vdrPayPensionFund.IsNull("lngFKPay"))
                {
                    rcmd.Parameters.Add("@lngFKPay", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPay", SqlDbType.Int).Value = vdrPayPensionFund.lngFKPay;
                }
                if (vdrPayPensionFund.IsNull("lngFKPaymentSource"))
                {
                    rcmd.Parameters.Add("@lngFKPaymentSource", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPaymentSource", SqlDbType.Int).Value = vdrPayPensionFund.lngFKPaymentSource;
                }
                if (vdrPayPensionFund.IsNull("lngFKPensionFund"))
                {
                    rcmd.Parameters.Add("@lngFKPensionFund", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPensionFund", SqlDbType.Int).Value = vdrPayPensionFund.lngFKPensionFund;
                }
                if (vdrPayPensionFund.IsNull("blnSubmittedThroughAPI"))
                {
                    rcmd.Parameters.Add("@blnSubmittedThroughAPI", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnSubmittedThroughAPI", SqlDbType.Bit).Value = vdrPayPensionFund.blnSubmittedThroughAPI;
                }
                if (vdrPayPensionFund.IsNull("dblEEContribution"))
                {
                    // The boxed int 0 is converted to the parameter's declared Float type when the
                    // command executes.
                    rcmd.Parameters.Add("@dblEEContribution", SqlDbType.Float).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblEEContribution", SqlDbType.Float).Value = vdrPayPensionFund.dblEEContribution;
                }
                if (vdrPayPensionFund.IsNull("dblERContribution"))
                {
                    rcmd.Parameters.Add("@dblERContribution", SqlDbType.Float).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblERContribution", SqlDbType.Float).Value = vdrPayPensionFund.dblERContribution;
                }
            }
            catch (SqlException err)
            {
                blnFunctionOK = false;
                // A failure part-way leaves the parameters added so far on rcmd; the exception
                // then propagates out through the calling insert or update.
                throw err;
            }
            catch (Exception err)
            {
                blnFunctionOK = false;
                throw err;
            }

            // A value is returned only after every Add succeeded, so it is always true.
            return blnFunctionOK;
        }
    }
}
