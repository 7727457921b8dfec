/*
 * Copies every column of a pension-fund row from the typed dataset into SqlCommand parameters, one
 * parameter per column, for an insert or update stored procedure. A null column is not sent as
 * DBNull but as a fixed default: 0 for keys and numbers, an empty string for the scheme reference,
 * false for flags, and clsDefaultColumnValues.dtm_DEFAULT_VALUE for the end date. The @lngWPK key
 * parameter is added only for updates, so an insert command carries one parameter fewer. The
 * command is passed by ref and only gains parameters; its text, connection and execution are left
 * to the caller.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using static IxneRex.Datasets.Standard.dstPortalEmployeePensionFund;

namespace IxneRex
{
    internal class clsDALPortalEmployeePensionFundParameter
    {
        /// <summary>
        /// Adds the parameters in a fixed order and returns true once all are added; a failure
        /// reaches the caller as the rethrown exception rather than as a false result.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, tblPortalEmployeePensionFundRow vdrPortalEmployeePensionFund, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnResult = true;

            try
            {
                // Only the Update operation adds the row key; Insert and any other enum value skip
                // it, so an insert procedure receives the list without @lngWPK.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // The key is read with no null check, so a row passed for update needs
                    // lngWPKPortalEmployeePensionFund set; a typed-dataset getter on a DBNull
                    // column throws StrongTypingException.
                    rcmd.Parameters.Add("@lngWPK", SqlDbType.BigInt).Value = vdrPortalEmployeePensionFund.lngWPKPortalEmployeePensionFund;

                }

                // Each column is tested by name with IsNull before its typed property is read,
                // because the typed getter would throw on DBNull; every block below follows this
                // shape.
                if (vdrPortalEmployeePensionFund.IsNull("lngPKEmployeePensionFund"))
                {
                    // A missing key goes to the database as 0, not NULL, so 0 is what the stored
                    // row holds for an absent link.
                    rcmd.Parameters.Add("@lngPKEmployeePensionFund", SqlDbType.Int).Value = 0;
                }
                else { rcmd.Parameters.Add("@lngPKEmployeePensionFund", SqlDbType.Int).Value = vdrPortalEmployeePensionFund.lngPKEmployeePensionFund; }

                // Keys whose names carry the W prefix are sent as BigInt (64-bit), while the lngPK
                // and lngFK keys above and below go as Int.
                if (vdrPortalEmployeePensionFund.IsNull("lngWFKPortalEmployee"))
                {
                    rcmd.Parameters.Add("@lngWFKPortalEmployee", SqlDbType.BigInt).Value = 0;
                }
                else { rcmd.Parameters.Add("@lngWFKPortalEmployee", SqlDbType.BigInt).Value = vdrPortalEmployeePensionFund.lngWFKPortalEmployee; }

                if (vdrPortalEmployeePensionFund.IsNull("lngFKEmployee"))
                {
                    rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = 0;
                }
                else { rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = vdrPortalEmployeePensionFund.lngFKEmployee; }

                if (vdrPortalEmployeePensionFund.IsNull("lngWFKPortalPensionFund"))
                {
                    rcmd.Parameters.Add("@lngWFKPortalPensionFund", SqlDbType.BigInt).Value = 0;
                }
                else { rcmd.Parameters.Add("@lngWFKPortalPensionFund", SqlDbType.BigInt).Value = vdrPortalEmployeePensionFund.lngWFKPortalPensionFund; }

                if (vdrPortalEmployeePensionFund.IsNull("strEmployeeSchemeRef"))
                {
                    // A missing scheme reference becomes an empty string rather than NULL.
                    rcmd.Parameters.Add("@strEmployeeSchemeRef", SqlDbType.NVarChar).Value = "";
                }
                else { rcmd.Parameters.Add("@strEmployeeSchemeRef", SqlDbType.NVarChar).Value = vdrPortalEmployeePensionFund.strEmployeeSchemeRef; }

                // Float maps to a .NET double; the 0d literal keeps the default the same type as
                // the column values it stands in for.
                if (vdrPortalEmployeePensionFund.IsNull("dblMPEE"))
                {
                    rcmd.Parameters.Add("@dblMPEE", SqlDbType.Float).Value = 0d;
                }
                else { rcmd.Parameters.Add("@dblMPEE", SqlDbType.Float).Value = vdrPortalEmployeePensionFund.dblMPEE; }

                if (vdrPortalEmployeePensionFund.IsNull("dblMPER"))
                {
                    rcmd.Parameters.Add("@dblMPER", SqlDbType.Float).Value = 0d;
                }
                else { rcmd.Parameters.Add("@dblMPER", SqlDbType.Float).Value = vdrPortalEmployeePensionFund.dblMPER; }

                // Flags go as Bit and a null flag becomes false, so the procedure cannot tell an
                // unset flag from an explicit false.
                if (vdrPortalEmployeePensionFund.IsNull("blnMainPension"))
                {
                    rcmd.Parameters.Add("@blnMainPension", SqlDbType.Bit).Value = false;
                }
                else { rcmd.Parameters.Add("@blnMainPension", SqlDbType.Bit).Value = vdrPortalEmployeePensionFund.blnMainPension; }

                if (vdrPortalEmployeePensionFund.IsNull("blnEmployeePercentage"))
                {
                    rcmd.Parameters.Add("@blnEmployeePercentage", SqlDbType.Bit).Value = false;
                }
                else { rcmd.Parameters.Add("@blnEmployeePercentage", SqlDbType.Bit).Value = vdrPortalEmployeePensionFund.blnEmployeePercentage; }

                if (vdrPortalEmployeePensionFund.IsNull("blnEmployerPercentage"))
                {
                    rcmd.Parameters.Add("@blnEmployerPercentage", SqlDbType.Bit).Value = false;
                }
                else { rcmd.Parameters.Add("@blnEmployerPercentage", SqlDbType.Bit).Value = vdrPortalEmployeePensionFund.blnEmployerPercentage; }

                // The percentage values go through unchanged; no range check is made here, so a
                // value such as 150 or -5 reaches the procedure as given.
                if (vdrPortalEmployeePensionFund.IsNull("dblEePercent"))
                {
                    rcmd.Parameters.Add("@dblEePercent", SqlDbType.Float).Value = 0d;
                }
                else { rcmd.Parameters.Add("@dblEePercent", SqlDbType.Float).Value = vdrPortalEmployeePensionFund.dblEePercent; }

                if (vdrPortalEmployeePensionFund.IsNull("dblErPercent"))
                {
                    rcmd.Parameters.Add("@dblErPercent", SqlDbType.Float).Value = 0d;
                }
                else { rcmd.Parameters.Add("@dblErPercent", SqlDbType.Float).Value = vdrPortalEmployeePensionFund.dblErPercent; }

                if (vdrPortalEmployeePensionFund.IsNull("blnLimits"))
                {
                    rcmd.Parameters.Add("@blnLimits", SqlDbType.Bit).Value = false;
                }
                else { rcmd.Parameters.Add("@blnLimits", SqlDbType.Bit).Value = vdrPortalEmployeePensionFund.blnLimits; }

                if (vdrPortalEmployeePensionFund.IsNull("blnEmployerPaysEeNiRebate"))
                {
                    rcmd.Parameters.Add("@blnEmployerPaysEeNiRebate", SqlDbType.Bit).Value = false;
                }
                else { rcmd.Parameters.Add("@blnEmployerPaysEeNiRebate", SqlDbType.Bit).Value = vdrPortalEmployeePensionFund.blnEmployerPaysEeNiRebate; }

                if (vdrPortalEmployeePensionFund.IsNull("lngPenNo"))
                {
                    rcmd.Parameters.Add("@lngPenNo", SqlDbType.Int).Value = 0;
                }
                else { rcmd.Parameters.Add("@lngPenNo", SqlDbType.Int).Value = vdrPortalEmployeePensionFund.lngPenNo; }

                if (vdrPortalEmployeePensionFund.IsNull("blnOptedOut"))
                {
                    rcmd.Parameters.Add("@blnOptedOut", SqlDbType.Bit).Value = false;
                }
                else { rcmd.Parameters.Add("@blnOptedOut", SqlDbType.Bit).Value = vdrPortalEmployeePensionFund.blnOptedOut; }

                if (vdrPortalEmployeePensionFund.IsNull("blnAEPension"))
                {
                    rcmd.Parameters.Add("@blnAEPension", SqlDbType.Bit).Value = false;
                }
                else { rcmd.Parameters.Add("@blnAEPension", SqlDbType.Bit).Value = vdrPortalEmployeePensionFund.blnAEPension; }

                // A missing end date is replaced by the shared default date constant instead of
                // NULL, so the stored row holds that constant where the dataset row had no date.
                if (vdrPortalEmployeePensionFund.IsNull("dtmPensionEndDate"))
                {
                    rcmd.Parameters.Add("@dtmPensionEndDate", SqlDbType.DateTime).Value =
                        clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmPensionEndDate", SqlDbType.DateTime).Value =
                        vdrPortalEmployeePensionFund.dtmPensionEndDate;
                }

                if (vdrPortalEmployeePensionFund.IsNull("blnEeAVCPercentage"))
                {
                    rcmd.Parameters.Add("@blnEeAVCPercentage", SqlDbType.Bit).Value = false;
                }
                else { rcmd.Parameters.Add("@blnEeAVCPercentage", SqlDbType.Bit).Value = vdrPortalEmployeePensionFund.blnEeAVCPercentage; }

                if (vdrPortalEmployeePensionFund.IsNull("dblEmpAVCValue"))
                {
                    rcmd.Parameters.Add("@dblEmpAVCValue", SqlDbType.Float).Value = 0d;
                }
                else { rcmd.Parameters.Add("@dblEmpAVCValue", SqlDbType.Float).Value = vdrPortalEmployeePensionFund.dblEmpAVCValue; }

                if (vdrPortalEmployeePensionFund.IsNull("dblEEPerAVCValue"))
                {
                    rcmd.Parameters.Add("@dblEEPerAVCValue", SqlDbType.Float).Value = 0d;
                }
                else { rcmd.Parameters.Add("@dblEEPerAVCValue", SqlDbType.Float).Value = vdrPortalEmployeePensionFund.dblEEPerAVCValue; }

                if (vdrPortalEmployeePensionFund.IsNull("blnDBTransitionalPeriod"))
                {
                    rcmd.Parameters.Add("@blnDBTransitionalPeriod", SqlDbType.Bit).Value = false;
                }
                else { rcmd.Parameters.Add("@blnDBTransitionalPeriod", SqlDbType.Bit).Value = vdrPortalEmployeePensionFund.blnDBTransitionalPeriod; }

                if (vdrPortalEmployeePensionFund.IsNull("blnSalaryExchange"))
                {
                    rcmd.Parameters.Add("@blnSalaryExchange", SqlDbType.Bit).Value = false;
                }
                else { rcmd.Parameters.Add("@blnSalaryExchange", SqlDbType.Bit).Value = vdrPortalEmployeePensionFund.blnSalaryExchange; }

                if (vdrPortalEmployeePensionFund.IsNull("dblErNICReinvestment"))
                {
                    rcmd.Parameters.Add("@dblErNICReinvestment", SqlDbType.Float).Value = 0d;
                }
                else { rcmd.Parameters.Add("@dblErNICReinvestment", SqlDbType.Float).Value = vdrPortalEmployeePensionFund.dblErNICReinvestment; }

                if (vdrPortalEmployeePensionFund.IsNull("lngOptIn"))
                {
                    rcmd.Parameters.Add("@lngOptIn", SqlDbType.Int).Value = 0;
                }
                else { rcmd.Parameters.Add("@lngOptIn", SqlDbType.Int).Value = vdrPortalEmployeePensionFund.lngOptIn; }

                // The last three foreign keys are 64-bit W-prefixed keys and, like the others,
                // default to 0 when null.
                if (vdrPortalEmployeePensionFund.IsNull("lngWFKPortalAEGroup"))
                {
                    rcmd.Parameters.Add("@lngWFKPortalAEGroup", SqlDbType.BigInt).Value = 0;
                }
                else 
                {
                    rcmd.Parameters.Add("@lngWFKPortalAEGroup", SqlDbType.BigInt).Value =
                        vdrPortalEmployeePensionFund.lngWFKPortalAEGroup;
                }

                if (vdrPortalEmployeePensionFund.IsNull("lngWFKPortalPaymentSource"))
                {
                    rcmd.Parameters.Add("@lngWFKPortalPaymentSource", SqlDbType.BigInt).Value = 0;
                }
                else 
                {
                    rcmd.Parameters.Add("@lngWFKPortalPaymentSource", SqlDbType.BigInt).Value =
                       vdrPortalEmployeePensionFund.lngWFKPortalPaymentSource;
                }

                if (vdrPortalEmployeePensionFund.IsNull("lngWFKPortalRegistration"))
                {
                    rcmd.Parameters.Add("@lngWFKPortalRegistration", SqlDbType.BigInt).Value = 0;
                }
                else 
                { 
                    rcmd.Parameters.Add("@lngWFKPortalRegistration", SqlDbType.BigInt).Value =
                       vdrPortalEmployeePensionFund.lngWFKPortalRegistration;
                }
            }
            
            catch (SqlException exc)
            {
                // Both handlers set the flag and then rethrow, so the caller never sees a false
                // return from this method.
                blnResult = false;
                throw exc;
            }
            catch (Exception e)
            {
                blnResult = false;
                throw e;
            }

            // Reached only when every parameter was added without an exception.
            return blnResult;
        }
    }
}
