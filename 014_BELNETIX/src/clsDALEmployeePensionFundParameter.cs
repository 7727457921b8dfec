/*
 * Adds one named, typed SqlParameter per tblEmployeePensionFund column to a command built by
 * clsDALEmployeePensionFund, for the insert and update procedures. Each column is tested with
 * IsNull before its typed property is read, and a type default is substituted for a null. The
 * caller passes a command that has none of these parameter names yet, then sets the connection and
 * executes it. The method itself never touches the database.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
    /// <summary>
    /// Fills the tblEmployeePensionFund procedure parameters from one typed row. A null column is sent as
    /// 0, an empty string, false or the default date, never as DBNull.
    /// </summary>
    internal class clsDALEmployeePensionFundParameter
    {
        /// <summary>
        /// Returns true once all parameters are added; failures are thrown.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstEmployeePensionFund.tblEmployeePensionFundRow vdrEmployeePensionFund, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnFunctionOK = true;
            try
            {
                // Only Update sends the key; the insert procedure does not declare @lngPK.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // lngPKEmployeePensionFund is read without an IsNull test, so reading it
                    // throws if the row's key holds DBNull. Every row sent for Update must
                    // therefore carry its key.
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrEmployeePensionFund.lngPKEmployeePensionFund;
                }
                // The IsNull test must come first because typed-row property getters throw when
                // the column holds DBNull. IsNull by name throws if the table has no column of
                // that name, so each name here must match the DataSet schema exactly.
                if (vdrEmployeePensionFund.IsNull("lngFKAEGroup"))
                {
                    // Sending 0 means the procedure cannot tell a missing foreign key from a real
                    // key value of 0. For example, a row whose lngFKAEGroup is unset arrives as
                    // @lngFKAEGroup = 0.
                    rcmd.Parameters.Add("@lngFKAEGroup", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKAEGroup", SqlDbType.Int).Value = vdrEmployeePensionFund.lngFKAEGroup;
                }
                if (vdrEmployeePensionFund.IsNull("lngFKEmployee"))
                {
                    rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = vdrEmployeePensionFund.lngFKEmployee;
                }
                // Each foreign key column below follows the same rule: null becomes 0, and
                // otherwise the typed int value is sent.
                if (vdrEmployeePensionFund.IsNull("lngFKLUPensionSchemeType"))
                {
                    rcmd.Parameters.Add("@lngFKLUPensionSchemeType", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUPensionSchemeType", SqlDbType.Int).Value = vdrEmployeePensionFund.lngFKLUPensionSchemeType;
                }
                if (vdrEmployeePensionFund.IsNull("lngFKPaymentSource"))
                {
                    rcmd.Parameters.Add("@lngFKPaymentSource", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPaymentSource", SqlDbType.Int).Value = vdrEmployeePensionFund.lngFKPaymentSource;
                }
                if (vdrEmployeePensionFund.IsNull("lngFKPensionFund"))
                {
                    rcmd.Parameters.Add("@lngFKPensionFund", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPensionFund", SqlDbType.Int).Value = vdrEmployeePensionFund.lngFKPensionFund;
                }
                // Bit parameters receive false for a null, so an unset flag is sent exactly like
                // an explicit false. For example, a row whose blnAEPension was never assigned is
                // sent as 0.
                if (vdrEmployeePensionFund.IsNull("blnAEPension"))
                {
                    rcmd.Parameters.Add("@blnAEPension", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnAEPension", SqlDbType.Bit).Value = vdrEmployeePensionFund.blnAEPension;
                }
                if (vdrEmployeePensionFund.IsNull("blnDBTransitionalPeriod"))
                {
                    rcmd.Parameters.Add("@blnDBTransitionalPeriod", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnDBTransitionalPeriod", SqlDbType.Bit).Value = vdrEmployeePensionFund.blnDBTransitionalPeriod;
                }
                if (vdrEmployeePensionFund.IsNull("blnEeAVCPercentage"))
                {
                    rcmd.Parameters.Add("@blnEeAVCPercentage", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnEeAVCPercentage", SqlDbType.Bit).Value = vdrEmployeePensionFund.blnEeAVCPercentage;
                }
                if (vdrEmployeePensionFund.IsNull("blnEmployeePercentage"))
                {
                    rcmd.Parameters.Add("@blnEmployeePercentage", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnEmployeePercentage", SqlDbType.Bit).Value = vdrEmployeePensionFund.blnEmployeePercentage;
                }
                if (vdrEmployeePensionFund.IsNull("blnEmployerPaysEeNIRebate"))
                {
                    rcmd.Parameters.Add("@blnEmployerPaysEeNIRebate", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnEmployerPaysEeNIRebate", SqlDbType.Bit).Value = vdrEmployeePensionFund.blnEmployerPaysEeNIRebate;
                }
                if (vdrEmployeePensionFund.IsNull("blnEmployerPercentage"))
                {
                    rcmd.Parameters.Add("@blnEmployerPercentage", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnEmployerPercentage", SqlDbType.Bit).Value = vdrEmployeePensionFund.blnEmployerPercentage;
                }
                if (vdrEmployeePensionFund.IsNull("blnLimits"))
                {
                    rcmd.Parameters.Add("@blnLimits", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnLimits", SqlDbType.Bit).Value = vdrEmployeePensionFund.blnLimits;
                }
                if (vdrEmployeePensionFund.IsNull("blnMainPension"))
                {
                    rcmd.Parameters.Add("@blnMainPension", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnMainPension", SqlDbType.Bit).Value = vdrEmployeePensionFund.blnMainPension;
                }
                // As with the other flags, the procedure cannot tell an unset blnOptedOut from one
                // deliberately set to false.
                if (vdrEmployeePensionFund.IsNull("blnOptedOut"))
                {
                    rcmd.Parameters.Add("@blnOptedOut", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnOptedOut", SqlDbType.Bit).Value = vdrEmployeePensionFund.blnOptedOut;
                }
                if (vdrEmployeePensionFund.IsNull("blnSalaryExchange"))
                {
                    rcmd.Parameters.Add("@blnSalaryExchange", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnSalaryExchange", SqlDbType.Bit).Value = vdrEmployeePensionFund.blnSalaryExchange;
                }
                // SqlDbType.Float carries a double. The default 0 here is a boxed int, which
                // SqlClient converts to the parameter's Float type when the command is sent.
                if (vdrEmployeePensionFund.IsNull("dblEEPerAVCValue"))
                {
                    rcmd.Parameters.Add("@dblEEPerAVCValue", SqlDbType.Float).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblEEPerAVCValue", SqlDbType.Float).Value = vdrEmployeePensionFund.dblEEPerAVCValue;
                }
                if (vdrEmployeePensionFund.IsNull("dblEePercent"))
                {
                    rcmd.Parameters.Add("@dblEePercent", SqlDbType.Float).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblEePercent", SqlDbType.Float).Value = vdrEmployeePensionFund.dblEePercent;
                }
                if (vdrEmployeePensionFund.IsNull("dblEmpAVCValue"))
                {
                    rcmd.Parameters.Add("@dblEmpAVCValue", SqlDbType.Float).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblEmpAVCValue", SqlDbType.Float).Value = vdrEmployeePensionFund.dblEmpAVCValue;
                }
                if (vdrEmployeePensionFund.IsNull("dblErNICReinvestment"))
                {
                    rcmd.Parameters.Add("@dblErNICReinvestment", SqlDbType.Float).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblErNICReinvestment", SqlDbType.Float).Value = vdrEmployeePensionFund.dblErNICReinvestment;
                }
                // A null percentage goes as 0, the same as a real zero rate, so the procedure
                // cannot tell them apart.
                if (vdrEmployeePensionFund.IsNull("dblErPercent"))
                {
                    rcmd.Parameters.Add("@dblErPercent", SqlDbType.Float).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblErPercent", SqlDbType.Float).Value = vdrEmployeePensionFund.dblErPercent;
                }
                if (vdrEmployeePensionFund.IsNull("dblMPEE"))
                {
                    rcmd.Parameters.Add("@dblMPEE", SqlDbType.Float).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblMPEE", SqlDbType.Float).Value = vdrEmployeePensionFund.dblMPEE;
                }
                if (vdrEmployeePensionFund.IsNull("dblMPER"))
                {
                    rcmd.Parameters.Add("@dblMPER", SqlDbType.Float).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblMPER", SqlDbType.Float).Value = vdrEmployeePensionFund.dblMPER;
                }
                // A null end date is replaced by clsDefaultColumnValues.dtm_DEFAULT_VALUE. The
                // procedure receives that value for an unset date and cannot tell it from a real
                // date equal to it.
                if (vdrEmployeePensionFund.IsNull("dtmPensionEndDate"))
                {
                    rcmd.Parameters.Add("@dtmPensionEndDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmPensionEndDate", SqlDbType.DateTime).Value = vdrEmployeePensionFund.dtmPensionEndDate;
                }
                if (vdrEmployeePensionFund.IsNull("lngOptIn"))
                {
                    rcmd.Parameters.Add("@lngOptIn", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngOptIn", SqlDbType.Int).Value = vdrEmployeePensionFund.lngOptIn;
                }
                if (vdrEmployeePensionFund.IsNull("lngPenNo"))
                {
                    rcmd.Parameters.Add("@lngPenNo", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngPenNo", SqlDbType.Int).Value = vdrEmployeePensionFund.lngPenNo;
                }
                // lngWPKEmployeePensionFund is an ordinary column parameter in both modes, unlike
                // @lngPK. It is sent on insert as well, with 0 when null.
                if (vdrEmployeePensionFund.IsNull("lngWPKEmployeePensionFund"))
                {
                    rcmd.Parameters.Add("@lngWPKEmployeePensionFund", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngWPKEmployeePensionFund", SqlDbType.Int).Value = vdrEmployeePensionFund.lngWPKEmployeePensionFund;
                }
                if (vdrEmployeePensionFund.IsNull("lngenmPortalRowStatus"))
                {
                    rcmd.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value = vdrEmployeePensionFund.lngenmPortalRowStatus;
                }
                if (vdrEmployeePensionFund.IsNull("strEmployeeSchemeRef"))
                {
                    // No Size is set, so SqlClient infers the size from each value. A null
                    // reference column is sent as a zero-length string, not as NULL.
                    rcmd.Parameters.Add("@strEmployeeSchemeRef", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strEmployeeSchemeRef", SqlDbType.NVarChar).Value = vdrEmployeePensionFund.strEmployeeSchemeRef;
                }
            }
            catch (SqlException err)
            {
                // Any exception while adding parameters is rethrown, so this method never returns
                // false. Examples are an unknown column name or a typed getter failing. The
                // command keeps the parameters added before the failure, so it should not be
                // reused.
                blnFunctionOK = false;
                throw err;
            }
            catch (Exception err)
            {
                blnFunctionOK = false;
                throw err;
            }

            // Reached only after every parameter has been added, so the value returned here is
            // always true.
            return blnFunctionOK;
        }
    }
}
