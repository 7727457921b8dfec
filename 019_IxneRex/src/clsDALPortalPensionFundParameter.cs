/*
 * Fills a SqlCommand's parameter collection from one pension fund row of a typed dataset so the
 * caller can run a database command with it. A key parameter is added only for updates. Every
 * other column is copied into a parameter of a matching SQL type. Null columns are sent as
 * defaults: 0 for numbers, false for flags and an empty string for text. The caller builds the
 * command first, calls SetParameter, then runs it, and the parameter names must match the ones its
 * command text uses.
 */
using System;
using System.Data.SqlClient;
using IxneRex.Datasets.Standard;
using System.Data;

namespace IxneRex
{
    /// <summary>
    /// Summary description for clsDALPortalPensionFundParameter
    /// </summary>
    internal class clsDALPortalPensionFundParameter
    {
    
        /// <summary>
        /// This function sets the SQL parameters into SqlCommand object
        /// </summary>
        /// <param name="rcmd">SqlCommand object</param>
        /// <param name="vdrPortalPensionFund">dataset object pass as input</param>
        /// <param name="venmSQLOperation">operation like select insert update and delete </param>
        /// <returns>returns True</returns>
        public Boolean SetParameter(ref System.Data.SqlClient.SqlCommand rcmd, dstPortalPensionFund.tblPortalPensionFundRow vdrPortalPensionFund, clsEnum.enmSQLOperation venmSQLOperation)
        {
            // Stays true on success; a caller only ever sees true returned, because any failure
            // leaves the method as an exception.
            Boolean blnRetVal = true;

            // The method never reassigns rcmd even though it is passed by ref; it only adds to
            // rcmd.Parameters, so the caller's own command is the one that gets filled.
            try
            {
                // For Insert, Select or Delete no @lngWPK parameter is added, so the command text
                // for those operations must not expect one.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // Parameters.Add returns the new SqlParameter, so its Value is set in the same
                    // statement; this key is bound as BigInt.
                    rcmd.Parameters.Add("@lngWPK", SqlDbType.BigInt).Value = vdrPortalPensionFund.lngWPKPortalPensionFund;
                }
                
				// Each column is checked for null first, so its typed property is read only when
				// the column holds a value; a null column gets a default in its place and never
				// DBNull. This one column is bound as Int, while the other lng...W... keys below
				// use BigInt.
				if (vdrPortalPensionFund.IsNull("lngPKPortalPensionFund"))
					rcmd.Parameters.Add("@lngPKPortalPensionFund", SqlDbType.Int).Value = 0;
				else
					rcmd.Parameters.Add("@lngPKPortalPensionFund", SqlDbType.Int).Value = vdrPortalPensionFund.lngPKPortalPensionFund;
				if (vdrPortalPensionFund.IsNull("lngWFKPortalCompany"))
					rcmd.Parameters.Add("@lngWFKPortalCompany", SqlDbType.BigInt).Value = 0;
				else
					rcmd.Parameters.Add("@lngWFKPortalCompany", SqlDbType.BigInt).Value = vdrPortalPensionFund.lngWFKPortalCompany;
				if (vdrPortalPensionFund.IsNull("lngFKCompany"))
					rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = 0;
				else
					rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vdrPortalPensionFund.lngFKCompany;
				// A null name goes out as an empty nvarchar string, so the database sees ""
				// instead of NULL. No size is given, so the length comes from the value.
				if (vdrPortalPensionFund.IsNull("strPensionFundName"))
					rcmd.Parameters.Add("@strPensionFundName", SqlDbType.NVarChar).Value = "";
				else
					rcmd.Parameters.Add("@strPensionFundName", SqlDbType.NVarChar).Value = vdrPortalPensionFund.strPensionFundName;
				if (vdrPortalPensionFund.IsNull("strSchemeRef"))
					rcmd.Parameters.Add("@strSchemeRef", SqlDbType.NVarChar).Value = "";
				else
					rcmd.Parameters.Add("@strSchemeRef", SqlDbType.NVarChar).Value = vdrPortalPensionFund.strSchemeRef;
				// Float parameters carry the row's double values, so percentages arrive unrounded.
				// A null percentage is sent as 0, so a fund with no employee rate set looks the
				// same as one whose rate is exactly 0.
				if (vdrPortalPensionFund.IsNull("dblEePercentage"))
					rcmd.Parameters.Add("@dblEePercentage", SqlDbType.Float).Value = 0;
				else
					rcmd.Parameters.Add("@dblEePercentage", SqlDbType.Float).Value = vdrPortalPensionFund.dblEePercentage;
				if (vdrPortalPensionFund.IsNull("dblErPercentage"))
					rcmd.Parameters.Add("@dblErPercentage", SqlDbType.Float).Value = 0;
				else
					rcmd.Parameters.Add("@dblErPercentage", SqlDbType.Float).Value = vdrPortalPensionFund.dblErPercentage;
				// Bit flags default to false when null; for example, a row with no
				// blnQualifyingScheme value is stored as not qualifying.
				if (vdrPortalPensionFund.IsNull("blnQualifyingScheme"))
					rcmd.Parameters.Add("@blnQualifyingScheme", SqlDbType.Bit).Value = false;
				else
					rcmd.Parameters.Add("@blnQualifyingScheme", SqlDbType.Bit).Value = vdrPortalPensionFund.blnQualifyingScheme;
				// A null maximum becomes 0; whether 0 means no cap or a zero cap depends on how
				// the database or later code reads it, together with blnMaxContribution below.
				if (vdrPortalPensionFund.IsNull("dblMaximumContribution"))
					rcmd.Parameters.Add("@dblMaximumContribution", SqlDbType.Float).Value = 0;
				else
					rcmd.Parameters.Add("@dblMaximumContribution", SqlDbType.Float).Value = vdrPortalPensionFund.dblMaximumContribution;
				if (vdrPortalPensionFund.IsNull("blnNetPayArrangement"))
					rcmd.Parameters.Add("@blnNetPayArrangement", SqlDbType.Bit).Value = false;
				else
					rcmd.Parameters.Add("@blnNetPayArrangement", SqlDbType.Bit).Value = vdrPortalPensionFund.blnNetPayArrangement;
				if (vdrPortalPensionFund.IsNull("blnMaxContribution"))
					rcmd.Parameters.Add("@blnMaxContribution", SqlDbType.Bit).Value = false;
				else
					rcmd.Parameters.Add("@blnMaxContribution", SqlDbType.Bit).Value = vdrPortalPensionFund.blnMaxContribution;
				if (vdrPortalPensionFund.IsNull("blnEmployeeCalcBetweenAELowerAndUpper"))
					rcmd.Parameters.Add("@blnEmployeeCalcBetweenAELowerAndUpper", SqlDbType.Bit).Value = false;
				else
					rcmd.Parameters.Add("@blnEmployeeCalcBetweenAELowerAndUpper", SqlDbType.Bit).Value = vdrPortalPensionFund.blnEmployeeCalcBetweenAELowerAndUpper;
				if (vdrPortalPensionFund.IsNull("blnErCalcBetweenAELowerAndUpper"))
					rcmd.Parameters.Add("@blnErCalcBetweenAELowerAndUpper", SqlDbType.Bit).Value = false;
				else
					rcmd.Parameters.Add("@blnErCalcBetweenAELowerAndUpper", SqlDbType.Bit).Value = vdrPortalPensionFund.blnErCalcBetweenAELowerAndUpper;
				if (vdrPortalPensionFund.IsNull("dblMinEEContribution"))
					rcmd.Parameters.Add("@dblMinEEContribution", SqlDbType.Float).Value = 0;
				else
					rcmd.Parameters.Add("@dblMinEEContribution", SqlDbType.Float).Value = vdrPortalPensionFund.dblMinEEContribution;
				if (vdrPortalPensionFund.IsNull("dblMinTotalContribution"))
					rcmd.Parameters.Add("@dblMinTotalContribution", SqlDbType.Float).Value = 0;
				else
					rcmd.Parameters.Add("@dblMinTotalContribution", SqlDbType.Float).Value = vdrPortalPensionFund.dblMinTotalContribution;
				// Foreign keys default to 0 when null, so a fund with no beneficiary link is sent
				// the key 0, not NULL.
				if (vdrPortalPensionFund.IsNull("lngWFKPortalBeneficiary"))
					rcmd.Parameters.Add("@lngWFKPortalBeneficiary", SqlDbType.BigInt).Value = 0;
				else
					rcmd.Parameters.Add("@lngWFKPortalBeneficiary", SqlDbType.BigInt).Value = vdrPortalPensionFund.lngWFKPortalBeneficiary;
				if (vdrPortalPensionFund.IsNull("blnDefaultAEPension"))
					rcmd.Parameters.Add("@blnDefaultAEPension", SqlDbType.Bit).Value = false;
				else
					rcmd.Parameters.Add("@blnDefaultAEPension", SqlDbType.Bit).Value = vdrPortalPensionFund.blnDefaultAEPension;
				if (vdrPortalPensionFund.IsNull("lngAEPensionType"))
					rcmd.Parameters.Add("@lngAEPensionType", SqlDbType.Int).Value = 0;
				else
					rcmd.Parameters.Add("@lngAEPensionType", SqlDbType.Int).Value = vdrPortalPensionFund.lngAEPensionType;
				if (vdrPortalPensionFund.IsNull("blnSelfCertified"))
					rcmd.Parameters.Add("@blnSelfCertified", SqlDbType.Bit).Value = false;
				else
					rcmd.Parameters.Add("@blnSelfCertified", SqlDbType.Bit).Value = vdrPortalPensionFund.blnSelfCertified;
				if (vdrPortalPensionFund.IsNull("blnSalaryExchange"))
					rcmd.Parameters.Add("@blnSalaryExchange", SqlDbType.Bit).Value = false;
				else
					rcmd.Parameters.Add("@blnSalaryExchange", SqlDbType.Bit).Value = vdrPortalPensionFund.blnSalaryExchange;
				if (vdrPortalPensionFund.IsNull("dblErNICReinvestment"))
					rcmd.Parameters.Add("@dblErNICReinvestment", SqlDbType.Float).Value = 0;
				else
					rcmd.Parameters.Add("@dblErNICReinvestment", SqlDbType.Float).Value = vdrPortalPensionFund.dblErNICReinvestment;
				// The three strNOW... code columns follow the same text rule: null becomes an
				// empty nvarchar string.
				if (vdrPortalPensionFund.IsNull("strNOWPayCode"))
					rcmd.Parameters.Add("@strNOWPayCode", SqlDbType.NVarChar).Value = "";
				else
					rcmd.Parameters.Add("@strNOWPayCode", SqlDbType.NVarChar).Value = vdrPortalPensionFund.strNOWPayCode;
				if (vdrPortalPensionFund.IsNull("strNOWERCode"))
					rcmd.Parameters.Add("@strNOWERCode", SqlDbType.NVarChar).Value = "";
				else
					rcmd.Parameters.Add("@strNOWERCode", SqlDbType.NVarChar).Value = vdrPortalPensionFund.strNOWERCode;
				if (vdrPortalPensionFund.IsNull("strNOWSchemeCode"))
					rcmd.Parameters.Add("@strNOWSchemeCode", SqlDbType.NVarChar).Value = "";
				else
					rcmd.Parameters.Add("@strNOWSchemeCode", SqlDbType.NVarChar).Value = vdrPortalPensionFund.strNOWSchemeCode;
				if (vdrPortalPensionFund.IsNull("blnPapdisFormat"))
					rcmd.Parameters.Add("@blnPapdisFormat", SqlDbType.Bit).Value = false;
				else
					rcmd.Parameters.Add("@blnPapdisFormat", SqlDbType.Bit).Value = vdrPortalPensionFund.blnPapdisFormat;
				if (vdrPortalPensionFund.IsNull("blnERNISavingIncluded"))
					rcmd.Parameters.Add("@blnERNISavingIncluded", SqlDbType.Bit).Value = false;
				else
					rcmd.Parameters.Add("@blnERNISavingIncluded", SqlDbType.Bit).Value = vdrPortalPensionFund.blnERNISavingIncluded;
				if (vdrPortalPensionFund.IsNull("lngWFKPortalAEGroup"))
					rcmd.Parameters.Add("@lngWFKPortalAEGroup", SqlDbType.BigInt).Value = 0;
				else
					rcmd.Parameters.Add("@lngWFKPortalAEGroup", SqlDbType.BigInt).Value = vdrPortalPensionFund.lngWFKPortalAEGroup;
				if (vdrPortalPensionFund.IsNull("lngWFKPortalPaymentSource"))
					rcmd.Parameters.Add("@lngWFKPortalPaymentSource", SqlDbType.BigInt).Value = 0;
				else
					rcmd.Parameters.Add("@lngWFKPortalPaymentSource", SqlDbType.BigInt).Value = vdrPortalPensionFund.lngWFKPortalPaymentSource;
				// This is the last column; the parameters are added in this fixed order, and the
				// order matters only if the command binds them by position and not by name.
				if (vdrPortalPensionFund.IsNull("lngWFKPortalRegistration"))
					rcmd.Parameters.Add("@lngWFKPortalRegistration", SqlDbType.BigInt).Value = 0;
				else
					rcmd.Parameters.Add("@lngWFKPortalRegistration", SqlDbType.BigInt).Value = vdrPortalPensionFund.lngWFKPortalRegistration;
            }
            catch (SqlException ex)
            {
                // Set before rethrowing, but the throw means this value is never returned.
                blnRetVal = false;
                // SqlException is caught ahead of the general handler; both branches rethrow, so
                // the caller still has to handle the database error.
                throw ex;
            }
            catch (Exception ex)
            {
                // Catches other failures, such as a column name that does not exist in the row's
                // table, and passes them on to the caller.
                blnRetVal = false;
                throw ex;
            }

            // This line is reached only when every parameter was added, so the value returned here
            // is always true.
            return blnRetVal;
        }

    }
}
