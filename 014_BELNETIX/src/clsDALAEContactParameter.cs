/*
 * Turns one tblAEContact typed row into the named parameters of the insert and update procedures,
 * with one parameter per column and a fixed SQL type: Int for the key and code columns, NVarChar
 * for the text columns. The command arrives by ref from the data-access class, which has already
 * set the procedure name and sets the connection afterwards. This method only adds parameters; it
 * neither runs nor clears the command.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
    /// <summary>
    /// Fills the tblAEContact procedure parameters from one typed row. A null column is sent as
    /// 0, an empty string, false or the default date, never as DBNull.
    /// </summary>
    internal class clsDALAEContactParameter
    {
        /// <summary>
        /// Returns true once all parameters are added; failures are thrown.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstAEContact.tblAEContactRow vdrAEContact, clsEnum.enmSQLOperation venmSQLOperation)
        {
            // The true is returned on every path that does not throw; nothing in the body sets it
            // false otherwise.
            bool blnFunctionOK = true;
            try
            {
                // Only Update sends the key; the insert procedure does not declare @lngPK.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // The key is read through the typed property without an IsNull check, so an
                    // update row whose key is DBNull throws here before any column is sent.
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrAEContact.lngPKAEContact;
                }
                // Each column is tested by name before its typed property is read, because reading
                // a typed property while the column holds DBNull throws. The name must match a
                // dataset column, or IsNull itself throws ArgumentException.
                if (vdrAEContact.IsNull("lngFKCompany"))
                {
                    // A null company key goes to the procedure as 0, so the procedure sees no
                    // difference between a missing key and a key of 0.
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vdrAEContact.lngFKCompany;
                }
                if (vdrAEContact.IsNull("lngFKLUTitle"))
                {
                    rcmd.Parameters.Add("@lngFKLUTitle", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUTitle", SqlDbType.Int).Value = vdrAEContact.lngFKLUTitle;
                }
                if (vdrAEContact.IsNull("lngContactType"))
                {
                    rcmd.Parameters.Add("@lngContactType", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngContactType", SqlDbType.Int).Value = vdrAEContact.lngContactType;
                }
                // lngWPKAEContact follows the same rule: DBNull becomes 0.
                if (vdrAEContact.IsNull("lngWPKAEContact"))
                {
                    rcmd.Parameters.Add("@lngWPKAEContact", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngWPKAEContact", SqlDbType.Int).Value = vdrAEContact.lngWPKAEContact;
                }
                // A null lngenmPortalRowStatus also goes out as 0, like the other Int columns.
                if (vdrAEContact.IsNull("lngenmPortalRowStatus"))
                {
                    rcmd.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value = vdrAEContact.lngenmPortalRowStatus;
                }
                // Text columns follow the same pattern with an empty string. NVarChar is given no
                // size, so SqlClient sizes each parameter from its value, for example 12
                // characters for a 12-character address line.
                if (vdrAEContact.IsNull("strAddress1"))
                {
                    rcmd.Parameters.Add("@strAddress1", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAddress1", SqlDbType.NVarChar).Value = vdrAEContact.strAddress1;
                }
                if (vdrAEContact.IsNull("strAddress2"))
                {
                    rcmd.Parameters.Add("@strAddress2", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAddress2", SqlDbType.NVarChar).Value = vdrAEContact.strAddress2;
                }
                if (vdrAEContact.IsNull("strAddress3"))
                {
                    rcmd.Parameters.Add("@strAddress3", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAddress3", SqlDbType.NVarChar).Value = vdrAEContact.strAddress3;
                }
                if (vdrAEContact.IsNull("strAddress4"))
                {
                    rcmd.Parameters.Add("@strAddress4", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAddress4", SqlDbType.NVarChar).Value = vdrAEContact.strAddress4;
                }
                if (vdrAEContact.IsNull("strCompanyName"))
                {
                    rcmd.Parameters.Add("@strCompanyName", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strCompanyName", SqlDbType.NVarChar).Value = vdrAEContact.strCompanyName;
                }
                if (vdrAEContact.IsNull("strCountry"))
                {
                    rcmd.Parameters.Add("@strCountry", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strCountry", SqlDbType.NVarChar).Value = vdrAEContact.strCountry;
                }
                // An absent email becomes an empty string, not NULL, so the stored column holds an
                // empty value.
                if (vdrAEContact.IsNull("strEmail"))
                {
                    rcmd.Parameters.Add("@strEmail", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strEmail", SqlDbType.NVarChar).Value = vdrAEContact.strEmail;
                }
                if (vdrAEContact.IsNull("strForename"))
                {
                    rcmd.Parameters.Add("@strForename", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strForename", SqlDbType.NVarChar).Value = vdrAEContact.strForename;
                }
                if (vdrAEContact.IsNull("strPostcode"))
                {
                    rcmd.Parameters.Add("@strPostcode", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strPostcode", SqlDbType.NVarChar).Value = vdrAEContact.strPostcode;
                }
                if (vdrAEContact.IsNull("strSurname"))
                {
                    rcmd.Parameters.Add("@strSurname", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strSurname", SqlDbType.NVarChar).Value = vdrAEContact.strSurname;
                }
                // Last parameter. SqlClient passes stored-procedure parameters by name, so the
                // order of these Add calls need not match the procedure's declaration.
                if (vdrAEContact.IsNull("strTelephoneNumber"))
                {
                    rcmd.Parameters.Add("@strTelephoneNumber", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strTelephoneNumber", SqlDbType.NVarChar).Value = vdrAEContact.strTelephoneNumber;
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

            // Reaching this line means every parameter above was added, so the caller can run the
            // command directly.
            return blnFunctionOK;
        }
    }
}
