/*
 * Turns one tblBeneficiary typed row into the parameter list that clsDALBeneficiary sends to its
 * insert and update procedures. Each column gets a fixed SQL type: Int for keys, references and
 * status, Bit for flags and NVarChar for text. Only the Parameters collection of the passed
 * command is changed, so each call needs a fresh command; calling it twice on one command adds
 * every name again. The caller sets the connection after this returns.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
    /// <summary>
    /// Fills the tblBeneficiary procedure parameters from one typed row. A null column is sent as
    /// 0, an empty string, false or the default date, never as DBNull.
    /// </summary>
    internal class clsDALBeneficiaryParameter
    {
        /// <summary>
        /// Returns true once all parameters are added; failures are thrown.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstBeneficiary.tblBeneficiaryRow vdrBeneficiary, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnFunctionOK = true;
            try
            {
                // Only Update sends the key; the insert procedure does not declare @lngPK.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrBeneficiary.lngPKBeneficiary;
                }
                // IsNull is checked by column name before the typed property is read, because a
                // typed-dataset property on a null cell throws StrongTypingException. A column
                // name spelt differently from the table's throws ArgumentException instead.
                if (vdrBeneficiary.IsNull("lngFKBankAccount"))
                {
                    // A null key goes as 0, which the procedure cannot tell apart from a stored 0.
                    rcmd.Parameters.Add("@lngFKBankAccount", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKBankAccount", SqlDbType.Int).Value = vdrBeneficiary.lngFKBankAccount;
                }
                if (vdrBeneficiary.IsNull("lngFKBeneficiaryType"))
                {
                    rcmd.Parameters.Add("@lngFKBeneficiaryType", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKBeneficiaryType", SqlDbType.Int).Value = vdrBeneficiary.lngFKBeneficiaryType;
                }
                // Flags go as Bit. For example, a row with blnDefaultRecord true and blnPensions
                // null sends 1 and 0.
                if (vdrBeneficiary.IsNull("blnDefaultRecord"))
                {
                    rcmd.Parameters.Add("@blnDefaultRecord", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnDefaultRecord", SqlDbType.Bit).Value = vdrBeneficiary.blnDefaultRecord;
                }
                if (vdrBeneficiary.IsNull("blnPensions"))
                {
                    rcmd.Parameters.Add("@blnPensions", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnPensions", SqlDbType.Bit).Value = vdrBeneficiary.blnPensions;
                }
                // A null lngWPKBeneficiary is sent as 0, like the other Int columns.
                if (vdrBeneficiary.IsNull("lngWPKBeneficiary"))
                {
                    rcmd.Parameters.Add("@lngWPKBeneficiary", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngWPKBeneficiary", SqlDbType.Int).Value = vdrBeneficiary.lngWPKBeneficiary;
                }
                // The status is sent as its stored integer; a null becomes 0.
                if (vdrBeneficiary.IsNull("lngenmPortalRowStatus"))
                {
                    rcmd.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value = vdrBeneficiary.lngenmPortalRowStatus;
                }
                // Text parameters get no size, so SqlClient sizes each from its value. A null
                // address line goes as a zero-length string, not DBNull.
                if (vdrBeneficiary.IsNull("strAddress1"))
                {
                    rcmd.Parameters.Add("@strAddress1", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAddress1", SqlDbType.NVarChar).Value = vdrBeneficiary.strAddress1;
                }
                if (vdrBeneficiary.IsNull("strAddress2"))
                {
                    rcmd.Parameters.Add("@strAddress2", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAddress2", SqlDbType.NVarChar).Value = vdrBeneficiary.strAddress2;
                }
                if (vdrBeneficiary.IsNull("strAddress3"))
                {
                    rcmd.Parameters.Add("@strAddress3", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAddress3", SqlDbType.NVarChar).Value = vdrBeneficiary.strAddress3;
                }
                if (vdrBeneficiary.IsNull("strAddress4"))
                {
                    rcmd.Parameters.Add("@strAddress4", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAddress4", SqlDbType.NVarChar).Value = vdrBeneficiary.strAddress4;
                }
                if (vdrBeneficiary.IsNull("strBeneficiary"))
                {
                    rcmd.Parameters.Add("@strBeneficiary", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    // Stored procedure parameters bind by name, so the order of these Add calls
                    // does not matter, but each name must match the procedure's declaration.
                    rcmd.Parameters.Add("@strBeneficiary", SqlDbType.NVarChar).Value = vdrBeneficiary.strBeneficiary;
                }
                // A null strEmail goes as "" while a set strPostcode goes unchanged, so a row with
                // email null and postcode "X" sends @strEmail = "" and @strPostcode = "X".
                if (vdrBeneficiary.IsNull("strEmail"))
                {
                    rcmd.Parameters.Add("@strEmail", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strEmail", SqlDbType.NVarChar).Value = vdrBeneficiary.strEmail;
                }
                // The employer and scheme reference columns follow the same null-to-empty-string
                // rule.
                if (vdrBeneficiary.IsNull("strNESTEmployerRef"))
                {
                    rcmd.Parameters.Add("@strNESTEmployerRef", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strNESTEmployerRef", SqlDbType.NVarChar).Value = vdrBeneficiary.strNESTEmployerRef;
                }
                if (vdrBeneficiary.IsNull("strNOWEmployerIdentifier"))
                {
                    rcmd.Parameters.Add("@strNOWEmployerIdentifier", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strNOWEmployerIdentifier", SqlDbType.NVarChar).Value = vdrBeneficiary.strNOWEmployerIdentifier;
                }
                if (vdrBeneficiary.IsNull("strNOWPayPointCode"))
                {
                    rcmd.Parameters.Add("@strNOWPayPointCode", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strNOWPayPointCode", SqlDbType.NVarChar).Value = vdrBeneficiary.strNOWPayPointCode;
                }
                if (vdrBeneficiary.IsNull("strNOWScheme"))
                {
                    rcmd.Parameters.Add("@strNOWScheme", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strNOWScheme", SqlDbType.NVarChar).Value = vdrBeneficiary.strNOWScheme;
                }
                if (vdrBeneficiary.IsNull("strNOWSchemeCategory"))
                {
                    rcmd.Parameters.Add("@strNOWSchemeCategory", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strNOWSchemeCategory", SqlDbType.NVarChar).Value = vdrBeneficiary.strNOWSchemeCategory;
                }
                if (vdrBeneficiary.IsNull("strNOWSchemeIndicator"))
                {
                    rcmd.Parameters.Add("@strNOWSchemeIndicator", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strNOWSchemeIndicator", SqlDbType.NVarChar).Value = vdrBeneficiary.strNOWSchemeIndicator;
                }
                // Phone number is sent as text, so leading zeros are kept exactly as stored in the
                // row.
                if (vdrBeneficiary.IsNull("strPhoneNumber"))
                {
                    rcmd.Parameters.Add("@strPhoneNumber", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strPhoneNumber", SqlDbType.NVarChar).Value = vdrBeneficiary.strPhoneNumber;
                }
                if (vdrBeneficiary.IsNull("strPostcode"))
                {
                    rcmd.Parameters.Add("@strPostcode", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strPostcode", SqlDbType.NVarChar).Value = vdrBeneficiary.strPostcode;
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

            // Reached only when every Add above succeeded, so the value returned here is always
            // true.
            return blnFunctionOK;
        }
    }
}
