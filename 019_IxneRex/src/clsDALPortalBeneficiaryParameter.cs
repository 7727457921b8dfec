/*
 * Fills a caller's SqlCommand with one named parameter per column of a beneficiary row, ready for
 * the caller to execute as an insert or update. Every column is tested with IsNull first. A DBNull
 * column is sent as a default instead: an empty string for text, false for bits, 0 for the numeric
 * keys. Only the workflow key depends on the operation, and it is added for Update alone. Nothing
 * here opens a connection or runs the command; it only appends to Parameters, so calling it twice
 * on one command adds each name a second time.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using IxneRex.Datasets;

namespace IxneRex
{
    /// <summary>
    /// class to set sql parameters for Portal Beneficiary - not public
    /// </summary>
    internal class clsDALPortalBeneficiaryParameter
    {
        /// <summary>
        /// set parameters for Portal Beneficiary
        /// </summary>
        /// <param name="rcmd"></param>
        /// <param name="vdrPortalBeneficiary"></param>
        /// <param name="venmSQLOperation"></param>
        /// <returns></returns>
        public Boolean SetParameter(ref SqlCommand rcmd, Datasets.Standard.dstPortalBeneficiary.tblPortalBeneficiaryRow vdrPortalBeneficiary, clsEnum.enmSQLOperation venmSQLOperation)
        {
            // Starts true and is read only by the final return. Both catch blocks rethrow, so a
            // caller gets either true or the exception, never a false return.
            Boolean blnResult = true;
            try
            {
                // set workflow key
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // Only Update adds @lngWPK, and it is the first parameter added, so an insert
                    // command has no such parameter. The key is read without an IsNull check, so
                    // an Update row must already carry it; for example, lngWPKPortalBeneficiary 7
                    // gives @lngWPK = 7.
                    rcmd.Parameters.Add("@lngWPK", SqlDbType.BigInt).Value = vdrPortalBeneficiary.lngWPKPortalBeneficiary;
                }

                //lngPKPortalBeneficiary

                if (vdrPortalBeneficiary.IsNull("lngPKPortalBeneficiary"))
                {
                    // A missing primary key is sent as 0 rather than DBNull, so the SQL side sees
                    // 0 for a row that has no key yet. The parameter is typed Int.
                    rcmd.Parameters.Add("@lngPKPortalBeneficiary", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngPKPortalBeneficiary", SqlDbType.Int).Value = vdrPortalBeneficiary.lngPKPortalBeneficiary;
                }

                //blnPensions
                if (vdrPortalBeneficiary.IsNull("blnPensions"))
                {
                    // A null bit column goes out as false, so a missing flag and an explicit false
                    // reach the database as the same value.
                    rcmd.Parameters.Add("@blnPensions", SqlDbType.Bit).Value = false;

                }
                else
                {
                    rcmd.Parameters.Add("@blnPensions", SqlDbType.Bit).Value = vdrPortalBeneficiary.blnPensions;
                }

                //strBeneficiary
                if (vdrPortalBeneficiary.IsNull("strBeneficiary"))
                {
                    // Text is sent as NVarChar, which keeps Unicode characters. A DBNull column
                    // becomes an empty string, so after saving, an absent value and an empty one
                    // can no longer be told apart.
                    rcmd.Parameters.Add("@strBeneficiary", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    // No Size is set, so SqlClient infers the length from the string value itself.
                    rcmd.Parameters.Add("@strBeneficiary", SqlDbType.NVarChar).Value = vdrPortalBeneficiary.strBeneficiary;
                }

                //strAddress1
                if (vdrPortalBeneficiary.IsNull("strAddress1"))
                {
                    rcmd.Parameters.Add("@strAddress1", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAddress1", SqlDbType.NVarChar).Value = vdrPortalBeneficiary.strAddress1;
                }

                //strAddress2
                if (vdrPortalBeneficiary.IsNull("strAddress2"))
                {
                    rcmd.Parameters.Add("@strAddress2", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAddress2", SqlDbType.NVarChar).Value = vdrPortalBeneficiary.strAddress2;
                }

                //strAddress3
                if (vdrPortalBeneficiary.IsNull("strAddress3"))
                {
                    rcmd.Parameters.Add("@strAddress3", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAddress3", SqlDbType.NVarChar).Value = vdrPortalBeneficiary.strAddress3;
                }

                //strAddress4
                if (vdrPortalBeneficiary.IsNull("strAddress4"))
                {
                    rcmd.Parameters.Add("@strAddress4", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAddress4", SqlDbType.NVarChar).Value = vdrPortalBeneficiary.strAddress4;
                }

                //strPostcode
                if (vdrPortalBeneficiary.IsNull("strPostcode"))
                {
                    rcmd.Parameters.Add("@strPostcode", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strPostcode", SqlDbType.NVarChar).Value = vdrPortalBeneficiary.strPostcode;
                }

                //strPhoneNumber
                if (vdrPortalBeneficiary.IsNull("strPhoneNumber"))
                {
                    rcmd.Parameters.Add("@strPhoneNumber", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strPhoneNumber", SqlDbType.NVarChar).Value = vdrPortalBeneficiary.strPhoneNumber;
                }

                //strEmail
                if (vdrPortalBeneficiary.IsNull("strEmail"))
                {
                    rcmd.Parameters.Add("@strEmail", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strEmail", SqlDbType.NVarChar).Value = vdrPortalBeneficiary.strEmail;
                }

                //blnDefaultRecord
                if (vdrPortalBeneficiary.IsNull("blnDefaultRecord"))
                {
                    rcmd.Parameters.Add("@blnDefaultRecord", SqlDbType.Bit).Value = false;

                }
                else
                {
                    rcmd.Parameters.Add("@blnDefaultRecord", SqlDbType.Bit).Value = vdrPortalBeneficiary.blnDefaultRecord;
                }

                //strNOWScheme
                if (vdrPortalBeneficiary.IsNull("strNOWScheme"))
                {
                    // The scheme, category, pay point, employer identifier, indicator and employer
                    // reference columns that follow all use the same NVarChar with empty-string
                    // default as the address fields.
                    rcmd.Parameters.Add("@strNOWScheme", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strNOWScheme", SqlDbType.NVarChar).Value = vdrPortalBeneficiary.strNOWScheme;
                }

                //strNOWSchemeCategory
                if (vdrPortalBeneficiary.IsNull("strNOWSchemeCategory"))
                {
                    rcmd.Parameters.Add("@strNOWSchemeCategory", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strNOWSchemeCategory", SqlDbType.NVarChar).Value = vdrPortalBeneficiary.strNOWSchemeCategory;
                }

                //strNOWPayPointCode
                if (vdrPortalBeneficiary.IsNull("strNOWPayPointCode"))
                {
                    rcmd.Parameters.Add("@strNOWPayPointCode", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strNOWPayPointCode", SqlDbType.NVarChar).Value = vdrPortalBeneficiary.strNOWPayPointCode;
                }

                //strNOWEmployerIdentifier
                if (vdrPortalBeneficiary.IsNull("strNOWEmployerIdentifier"))
                {
                    rcmd.Parameters.Add("@strNOWEmployerIdentifier", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strNOWEmployerIdentifier", SqlDbType.NVarChar).Value = vdrPortalBeneficiary.strNOWEmployerIdentifier;
                }

                //strNOWSchemeIndicator
                if (vdrPortalBeneficiary.IsNull("strNOWSchemeIndicator"))
                {
                    rcmd.Parameters.Add("@strNOWSchemeIndicator", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strNOWSchemeIndicator", SqlDbType.NVarChar).Value = vdrPortalBeneficiary.strNOWSchemeIndicator;
                }

                //strNESTEmployerRef
                if (vdrPortalBeneficiary.IsNull("strNESTEmployerRef"))
                {
                    rcmd.Parameters.Add("@strNESTEmployerRef", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strNESTEmployerRef", SqlDbType.NVarChar).Value = vdrPortalBeneficiary.strNESTEmployerRef;
                }


                // lngWFKPortalRegistration
                if (vdrPortalBeneficiary.IsNull("lngWFKPortalRegistration"))
                {
                    // This registration link is typed BigInt, unlike the Int used for
                    // @lngPKPortalBeneficiary. A null link goes out as 0, so DBNull gives 0 and a
                    // stored 42 gives 42.
                    rcmd.Parameters.Add("@lngWFKPortalRegistration", SqlDbType.BigInt).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngWFKPortalRegistration", SqlDbType.BigInt).Value = vdrPortalBeneficiary.lngWFKPortalRegistration;
                }


            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnResult = false;
                // Each catch rethrows after setting blnResult, and the SqlException branch does
                // the same as the general one. The command keeps whatever parameters were added
                // before the failing line.
                throw ex;
            }
            catch (System.Exception ex)
            {
                blnResult = false;
                throw ex;
            }
            // This line is reached only after every Add has run, so the value returned here is
            // true.
            return blnResult;
        }
    }
}
