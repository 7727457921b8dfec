/*
 * Turns one tblPortalPayPensionFund row into the parameter list a stored procedure call needs,
 * adding the parameters to a SqlCommand that the caller owns and executes. For an Update, the
 * row's key goes first as @lngWPK; for any other operation it is left out, so the receiving
 * procedure must not require it. Each remaining column is checked with IsNull and, when null,
 * replaced by a neutral default: 0 for the numeric columns, an empty string for
 * strEmployeeSchemeRef, and false for the flags. As a result this method never sends DBNull, so on
 * the database side a missing value cannot be told apart from a real zero or false.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Data.Common;

using IxneRex.Datasets.Standard;


namespace IxneRex
{
    class clsDALPortalPayPensionFundParameter
    {
        #region Methods

        /// <summary>
        /// This method returns true on every normal exit, because each catch marks false and
        /// rethrows. If a column fails partway, the parameters added before it stay on the caller's
        /// command.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, 
                                dstPortalPayPensionFund.tblPortalPayPensionFundRow vdrPortalPayPensionFund,
                                clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnRetValue = true;
            try
            {
                // The key is read straight from the typed property with no IsNull guard, unlike
                // every column handled below.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngWPK", SqlDbType.BigInt).Value = vdrPortalPayPensionFund.lngWPKPortalPayPensionFund;
                }
                
                // IsNull is tested before the typed property is read because the property returns
                // a non-nullable value type and cannot hand back a null.
                if (vdrPortalPayPensionFund.IsNull("lngWFKPortalPay"))
                {
                    // Columns whose names contain WFK are sent as BigInt, while lngFKPay below is
                    // sent as Int, so the two kinds of reference differ in width.
                    rcmd.Parameters.Add("@lngWFKPortalPay", SqlDbType.BigInt).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngWFKPortalPay", SqlDbType.BigInt).Value = vdrPortalPayPensionFund.lngWFKPortalPay;
                }
                
                if (vdrPortalPayPensionFund.IsNull("lngFKPay"))
                {
                    rcmd.Parameters.Add("@lngFKPay", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPay", SqlDbType.Int).Value = vdrPortalPayPensionFund.lngFKPay;
                }
                
                if (vdrPortalPayPensionFund.IsNull("lngWFKPortalPensionFund"))
                {
                    rcmd.Parameters.Add("@lngWFKPortalPensionFund", SqlDbType.BigInt).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngWFKPortalPensionFund", SqlDbType.BigInt).Value = vdrPortalPayPensionFund.lngWFKPortalPensionFund;
                }
                
                if (vdrPortalPayPensionFund.IsNull("strEmployeeSchemeRef"))
                {
                    // A null scheme reference becomes an empty string. It is sent as VarChar
                    // rather than NVarChar, so characters outside the server code page may not
                    // round-trip.
                    rcmd.Parameters.Add("@strEmployeeSchemeRef", SqlDbType.VarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strEmployeeSchemeRef", SqlDbType.VarChar).Value = vdrPortalPayPensionFund.strEmployeeSchemeRef;
                }
                
                if (vdrPortalPayPensionFund.IsNull("dblMPEE"))
                {
                    // 00 is simply the integer literal zero; the Float parameter type governs how
                    // it is sent, so a null amount arrives as 0.
                    rcmd.Parameters.Add("@dblMPEE", SqlDbType.Float).Value = 00;
                }
                else
                {
                    rcmd.Parameters.Add("@dblMPEE", SqlDbType.Float).Value = vdrPortalPayPensionFund.dblMPEE;
                }
                
                if (vdrPortalPayPensionFund.IsNull("dblMPER"))
                {
                    rcmd.Parameters.Add("@dblMPER", SqlDbType.Float).Value = 00;
                }
                else
                {
                    rcmd.Parameters.Add("@dblMPER", SqlDbType.Float).Value =vdrPortalPayPensionFund.dblMPER;
                }
                
                if (vdrPortalPayPensionFund.IsNull("blnMainPension"))
                {
                    // Null flags map to false, so a row with blnMainPension unset is stored
                    // exactly like one explicitly marked false.
                    rcmd.Parameters.Add("@blnMainPension", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnMainPension", SqlDbType.Bit).Value = vdrPortalPayPensionFund.blnMainPension;
                }
                
                if (vdrPortalPayPensionFund.IsNull("blnEmployeePercentage"))
                {
                    rcmd.Parameters.Add("@blnEmployeePercentage", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnEmployeePercentage", SqlDbType.Bit).Value = vdrPortalPayPensionFund.blnEmployeePercentage;
                }
                
                if (vdrPortalPayPensionFund.IsNull("blnEmployerPercentage"))
                {
                    rcmd.Parameters.Add("@blnEmployerPercentage", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnEmployerPercentage", SqlDbType.Bit).Value = vdrPortalPayPensionFund.blnEmployerPercentage;
                }
                
                // dblEePercent and dblErPercent are sent whatever blnEmployeePercentage and
                // blnEmployerPercentage say; this method applies no rule that links a flag to its
                // amount.
                if (vdrPortalPayPensionFund.IsNull("dblEePercent"))
                {
                    rcmd.Parameters.Add("@dblEePercent", SqlDbType.Float).Value = 00;
                }
                else
                {
                    rcmd.Parameters.Add("@dblEePercent", SqlDbType.Float).Value =vdrPortalPayPensionFund.dblEePercent;
                }
                
                if (vdrPortalPayPensionFund.IsNull("dblErPercent"))
                {
                    rcmd.Parameters.Add("@dblErPercent", SqlDbType.Float).Value = 00;
                }
                else
                {
                    rcmd.Parameters.Add("@dblErPercent", SqlDbType.Float).Value = vdrPortalPayPensionFund.dblErPercent;
                }
                
                if (vdrPortalPayPensionFund.IsNull("blnLimites"))
                {
                    rcmd.Parameters.Add("@blnLimites", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnLimites", SqlDbType.Bit).Value = vdrPortalPayPensionFund.blnLimites;
                }
                
                if (vdrPortalPayPensionFund.IsNull("blnEmployerPaysEeNIRebate"))
                {
                    rcmd.Parameters.Add("@blnEmployerPaysEeNIRebate", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnEmployerPaysEeNIRebate", SqlDbType.Bit).Value = vdrPortalPayPensionFund.blnEmployerPaysEeNIRebate;
                }
                
                // Pensionable pay follows the same null-to-zero rule. For example,
                // dblEePensionablePay null and dblErPensionablePay 1250.5 send 0 and 1250.5.
                if (vdrPortalPayPensionFund.IsNull("dblEePensionablePay"))
                {
                    rcmd.Parameters.Add("@dblEePensionablePay", SqlDbType.Float).Value = 00;
                }
                else
                {
                    rcmd.Parameters.Add("@dblEePensionablePay", SqlDbType.Float).Value =vdrPortalPayPensionFund.dblEePensionablePay;
                }
                
                if (vdrPortalPayPensionFund.IsNull("dblErPensionablePay"))
                {
                    rcmd.Parameters.Add("@dblErPensionablePay", SqlDbType.Float).Value = 00;
                }
                else
                {
                    rcmd.Parameters.Add("@dblErPensionablePay", SqlDbType.Float).Value =vdrPortalPayPensionFund.dblErPensionablePay;
                }
                
                if (vdrPortalPayPensionFund.IsNull("BlnAEPension"))
                {
                    rcmd.Parameters.Add("@BlnAEPension", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@BlnAEPension", SqlDbType.Bit).Value = vdrPortalPayPensionFund.BlnAEPension;
                }
                
                // Zero also stands in for null in lngWFKPortalPaymentSource, lngWFKPortalAEGroup
                // and lngWFKPortalRegistration, so the procedure sees 0 rather than NULL for them.
                if (vdrPortalPayPensionFund.IsNull("lngWFKPortalPaymentSource"))
                {
                    rcmd.Parameters.Add("@lngWFKPortalPaymentSource", SqlDbType.BigInt).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngWFKPortalPaymentSource", SqlDbType.BigInt).Value = vdrPortalPayPensionFund.lngWFKPortalPaymentSource;
                }
                
                if (vdrPortalPayPensionFund.IsNull("blnSalaryExchange"))
                {
                    rcmd.Parameters.Add("@blnSalaryExchange", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnSalaryExchange", SqlDbType.Bit).Value = vdrPortalPayPensionFund.blnSalaryExchange;
                }
                
                if (vdrPortalPayPensionFund.IsNull("lngWFKPortalAEGroup"))
                {
                    rcmd.Parameters.Add("@lngWFKPortalAEGroup", SqlDbType.BigInt).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngWFKPortalAEGroup", SqlDbType.BigInt).Value = vdrPortalPayPensionFund.lngWFKPortalAEGroup;
                }

                if (vdrPortalPayPensionFund.IsNull("blnERNISavingIncluded"))
                {
                    rcmd.Parameters.Add("@blnERNISavingIncluded", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnERNISavingIncluded", SqlDbType.Bit).Value = vdrPortalPayPensionFund.blnERNISavingIncluded;
                }
                
                // For a StoredProcedure command, SqlClient passes parameters by name. Adding a
                // column therefore means adding a matching named parameter here and in the
                // procedure; its position in this list does not matter.
                if (vdrPortalPayPensionFund.IsNull("lngWFKPortalRegistration"))
                {
                    rcmd.Parameters.Add("@lngWFKPortalRegistration", SqlDbType.BigInt).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngWFKPortalRegistration", SqlDbType.BigInt).Value = vdrPortalPayPensionFund.lngWFKPortalRegistration;
                }

            }
            catch (SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRetValue = false;
                throw e;
            }

            return blnRetValue;
        }
        
        #endregion
    }
}
