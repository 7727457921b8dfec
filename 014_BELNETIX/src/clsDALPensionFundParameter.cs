/*
 * Copies one pension-fund row from the typed dataset onto a caller-owned SqlCommand as named
 * procedure parameters, so the caller can run the insert or update procedure on it. SetParameter
 * goes through the columns in a fixed order, checking each for null before reading its typed
 * property, and appends one parameter per column, with the key added first and only for updates.
 * The command comes in by reference and holds the result: the method fills it but never executes
 * it or clears it. Any failure is thrown again to the caller rather than reported through the
 * return value.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
    /// <summary>
    /// Fills the tblPensionFund procedure parameters from one typed row. A null column is sent as
    /// 0, an empty string, false or the default date, never as DBNull.
    /// </summary>
    internal class clsDALPensionFundParameter
    {
        /// <summary>
        /// Returns true once all parameters are added; failures are thrown.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstPensionFund.tblPensionFundRow vdrPensionFund, clsEnum.enmSQLOperation venmSQLOperation)
        {
            // The flag is only set to false in the catch blocks, and both of them rethrow, so a
            // normal return always yields true; callers should rely on exceptions, not on a false
            // result.
            bool blnFunctionOK = true;
            // Parameters are only appended, never cleared, so the command should arrive without
            // these names already on it. If an exception occurs partway through, the parameters
            // added before it stay on the command.
            try
            {
                // Only Update sends the key; the insert procedure does not declare @lngPK.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // The key is read through the typed property without an IsNull check, so a row
                    // whose key column is null makes this line throw instead of sending 0.
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrPensionFund.lngPKPensionFund;
                }
                // Each column is tested by name first because reading a typed property on a null
                // column throws; the string must match a column of the table exactly, or IsNull
                // itself throws an ArgumentException.
                if (vdrPensionFund.IsNull("lngFKAEGroup"))
                {
                    // For example, a row with no group set sends @lngFKAEGroup = 0 here, so 0
                    // stands in for "no group" for the procedure.
                    rcmd.Parameters.Add("@lngFKAEGroup", SqlDbType.Int).Value = 0;
                }
                else
                {
                    // Parameter names must match those the procedure declares, because SqlClient
                    // binds them by name.
                    rcmd.Parameters.Add("@lngFKAEGroup", SqlDbType.Int).Value = vdrPensionFund.lngFKAEGroup;
                }
                // The same null-to-zero rule applies to every integer foreign key below: a missing
                // link reaches the database as 0.
                if (vdrPensionFund.IsNull("lngFKBeneficiary"))
                {
                    rcmd.Parameters.Add("@lngFKBeneficiary", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKBeneficiary", SqlDbType.Int).Value = vdrPensionFund.lngFKBeneficiary;
                }
                if (vdrPensionFund.IsNull("lngFKCompany"))
                {
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vdrPensionFund.lngFKCompany;
                }
                if (vdrPensionFund.IsNull("lngFKGeneralLedger"))
                {
                    rcmd.Parameters.Add("@lngFKGeneralLedger", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKGeneralLedger", SqlDbType.Int).Value = vdrPensionFund.lngFKGeneralLedger;
                }
                if (vdrPensionFund.IsNull("lngFKPaymentSource"))
                {
                    rcmd.Parameters.Add("@lngFKPaymentSource", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPaymentSource", SqlDbType.Int).Value = vdrPensionFund.lngFKPaymentSource;
                }
                // Bit flags fall back to false, so a null flag and an explicit false look the same
                // to the procedure.
                if (vdrPensionFund.IsNull("blnDefaultAEPension"))
                {
                    rcmd.Parameters.Add("@blnDefaultAEPension", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnDefaultAEPension", SqlDbType.Bit).Value = vdrPensionFund.blnDefaultAEPension;
                }
                if (vdrPensionFund.IsNull("blnERNISavingIncluded"))
                {
                    rcmd.Parameters.Add("@blnERNISavingIncluded", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnERNISavingIncluded", SqlDbType.Bit).Value = vdrPensionFund.blnERNISavingIncluded;
                }
                if (vdrPensionFund.IsNull("blnEmployeeCalcBetweenAELowerAndUpper"))
                {
                    rcmd.Parameters.Add("@blnEmployeeCalcBetweenAELowerAndUpper", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnEmployeeCalcBetweenAELowerAndUpper", SqlDbType.Bit).Value = vdrPensionFund.blnEmployeeCalcBetweenAELowerAndUpper;
                }
                if (vdrPensionFund.IsNull("blnErCalcBetweenAELowerAndUpper"))
                {
                    rcmd.Parameters.Add("@blnErCalcBetweenAELowerAndUpper", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnErCalcBetweenAELowerAndUpper", SqlDbType.Bit).Value = vdrPensionFund.blnErCalcBetweenAELowerAndUpper;
                }
                if (vdrPensionFund.IsNull("blnMaxContribution"))
                {
                    rcmd.Parameters.Add("@blnMaxContribution", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnMaxContribution", SqlDbType.Bit).Value = vdrPensionFund.blnMaxContribution;
                }
                if (vdrPensionFund.IsNull("blnNetPayArrangement"))
                {
                    rcmd.Parameters.Add("@blnNetPayArrangement", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnNetPayArrangement", SqlDbType.Bit).Value = vdrPensionFund.blnNetPayArrangement;
                }
                if (vdrPensionFund.IsNull("blnPapdisFormat"))
                {
                    rcmd.Parameters.Add("@blnPapdisFormat", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnPapdisFormat", SqlDbType.Bit).Value = vdrPensionFund.blnPapdisFormat;
                }
                if (vdrPensionFund.IsNull("blnQualifyingScheme"))
                {
                    rcmd.Parameters.Add("@blnQualifyingScheme", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnQualifyingScheme", SqlDbType.Bit).Value = vdrPensionFund.blnQualifyingScheme;
                }
                if (vdrPensionFund.IsNull("blnSalaryExchange"))
                {
                    rcmd.Parameters.Add("@blnSalaryExchange", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnSalaryExchange", SqlDbType.Bit).Value = vdrPensionFund.blnSalaryExchange;
                }
                if (vdrPensionFund.IsNull("blnSelfCertified"))
                {
                    rcmd.Parameters.Add("@blnSelfCertified", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnSelfCertified", SqlDbType.Bit).Value = vdrPensionFund.blnSelfCertified;
                }
                // The float columns fall back to 0; the boxed integer 0 is sent as a Float
                // parameter, so a null percentage becomes 0.0.
                if (vdrPensionFund.IsNull("dblEePercentage"))
                {
                    rcmd.Parameters.Add("@dblEePercentage", SqlDbType.Float).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblEePercentage", SqlDbType.Float).Value = vdrPensionFund.dblEePercentage;
                }
                if (vdrPensionFund.IsNull("dblErNICReinvestment"))
                {
                    rcmd.Parameters.Add("@dblErNICReinvestment", SqlDbType.Float).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblErNICReinvestment", SqlDbType.Float).Value = vdrPensionFund.dblErNICReinvestment;
                }
                if (vdrPensionFund.IsNull("dblErPercentage"))
                {
                    rcmd.Parameters.Add("@dblErPercentage", SqlDbType.Float).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblErPercentage", SqlDbType.Float).Value = vdrPensionFund.dblErPercentage;
                }
                // A null maximum contribution becomes 0 regardless of blnMaxContribution, so the
                // two values are passed on independently.
                if (vdrPensionFund.IsNull("dblMaximumContribution"))
                {
                    rcmd.Parameters.Add("@dblMaximumContribution", SqlDbType.Float).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblMaximumContribution", SqlDbType.Float).Value = vdrPensionFund.dblMaximumContribution;
                }
                if (vdrPensionFund.IsNull("dblMinEEContribution"))
                {
                    rcmd.Parameters.Add("@dblMinEEContribution", SqlDbType.Float).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblMinEEContribution", SqlDbType.Float).Value = vdrPensionFund.dblMinEEContribution;
                }
                if (vdrPensionFund.IsNull("dblMinTotalContribution"))
                {
                    rcmd.Parameters.Add("@dblMinTotalContribution", SqlDbType.Float).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblMinTotalContribution", SqlDbType.Float).Value = vdrPensionFund.dblMinTotalContribution;
                }
                // This and the next integer columns take the same default of 0 when null.
                if (vdrPensionFund.IsNull("lngAEPensionType"))
                {
                    rcmd.Parameters.Add("@lngAEPensionType", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngAEPensionType", SqlDbType.Int).Value = vdrPensionFund.lngAEPensionType;
                }
                // Like every other column here, this one is sent on both insert and update; only
                // @lngPK depends on the operation.
                if (vdrPensionFund.IsNull("lngWPKPensionFund"))
                {
                    rcmd.Parameters.Add("@lngWPKPensionFund", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngWPKPensionFund", SqlDbType.Int).Value = vdrPensionFund.lngWPKPensionFund;
                }
                if (vdrPensionFund.IsNull("lngenmPortalRowStatus"))
                {
                    rcmd.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value = vdrPensionFund.lngenmPortalRowStatus;
                }
                // No size is given for the NVarChar parameters, so SqlClient takes the length from
                // the value; a null code is sent as an empty string of length zero.
                if (vdrPensionFund.IsNull("strNOWERCode"))
                {
                    rcmd.Parameters.Add("@strNOWERCode", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strNOWERCode", SqlDbType.NVarChar).Value = vdrPensionFund.strNOWERCode;
                }
                if (vdrPensionFund.IsNull("strNOWPayCode"))
                {
                    rcmd.Parameters.Add("@strNOWPayCode", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strNOWPayCode", SqlDbType.NVarChar).Value = vdrPensionFund.strNOWPayCode;
                }
                if (vdrPensionFund.IsNull("strNOWSchemeCode"))
                {
                    rcmd.Parameters.Add("@strNOWSchemeCode", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strNOWSchemeCode", SqlDbType.NVarChar).Value = vdrPensionFund.strNOWSchemeCode;
                }
                // A null fund name also becomes an empty string here, so the procedure receives a
                // blank name rather than a missing one.
                if (vdrPensionFund.IsNull("strPensionFundName"))
                {
                    rcmd.Parameters.Add("@strPensionFundName", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strPensionFundName", SqlDbType.NVarChar).Value = vdrPensionFund.strPensionFundName;
                }
                if (vdrPensionFund.IsNull("strSchemeRef"))
                {
                    rcmd.Parameters.Add("@strSchemeRef", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strSchemeRef", SqlDbType.NVarChar).Value = vdrPensionFund.strSchemeRef;
                }
                // This bit flag sits after the string group, but it still defaults to false like
                // the earlier flags.
                if (vdrPensionFund.IsNull("blnUsePensionProviderAPI"))
                {
                    rcmd.Parameters.Add("@blnUsePensionProviderAPI", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnUsePensionProviderAPI", SqlDbType.Bit).Value = vdrPensionFund.blnUsePensionProviderAPI;
                }
                // The enum-like integer columns are sent as Int, and a null one becomes 0.
                if (vdrPensionFund.IsNull("lngenmPaymentStatus"))
                {
                    rcmd.Parameters.Add("@lngenmPaymentStatus", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmPaymentStatus", SqlDbType.Int).Value = vdrPensionFund.lngenmPaymentStatus;
                }
                // A null acknowledgement ID becomes 0, which the procedure cannot tell apart from
                // an ID actually stored as 0.
                if (vdrPensionFund.IsNull("lngAcknowledgementID"))
                {
                    rcmd.Parameters.Add("@lngAcknowledgementID", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngAcknowledgementID", SqlDbType.Int).Value = vdrPensionFund.lngAcknowledgementID;
                }
                // A null sync flag becomes false.
                if (vdrPensionFund.IsNull("blnPensionSync"))
                {
                    rcmd.Parameters.Add("@blnPensionSync", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnPensionSync", SqlDbType.Bit).Value = vdrPensionFund.blnPensionSync;
                }
                // This is the last parameter; a new column needs its own IsNull branch added here
                // and a matching parameter in both procedures.
                if (vdrPensionFund.IsNull("strNESTGroupReference"))
                {
                    rcmd.Parameters.Add("@strNESTGroupReference", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strNESTGroupReference", SqlDbType.NVarChar).Value = vdrPensionFund.strNESTGroupReference;
                }
            }
            catch (SqlException err)
            {
                // The flag change is never seen by the caller, because the next statement leaves
                // the method.
                blnFunctionOK = false;
                // Database errors reach the caller as SqlException, so callers can catch them
                // apart from other failures.
                throw err;
            }
            catch (Exception err)
            {
                blnFunctionOK = false;
                // Any other failure, such as a column name missing from the row, is thrown again
                // to the caller.
                throw err;
            }

            // Reaching this line means every parameter was added, so the command is ready for the
            // caller to execute.
            return blnFunctionOK;
        }
    }
}
