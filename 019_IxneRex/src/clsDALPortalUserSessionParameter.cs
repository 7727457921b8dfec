/*
 * Fills a SqlCommand's parameters from one tblPortalUserSessionRow for an insert or update
 * procedure. @lngWPK goes only on Update. Then come two BigInt keys, the email address, an Int
 * status and the two tokens. Each is tested with IsNull, so a null key or status goes as 0 and a
 * null string as an empty string.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace IxneRex
{
    /// <summary>
    /// Maps a tblPortalUserSessionRow onto stored-procedure parameters for insert and update. Null
    /// columns go as 0, "" or false, so the procedure never gets DBNull.
    /// </summary>
    internal class clsDALPortalUserSessionParameter
    {
        /// <summary>
        /// Each call appends another set of parameters to the caller's command. The method returns
        /// true whenever it completes and passes every error on as an exception.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, IxneRex.Datasets.Standard.dstPortalUserSession.tblPortalUserSessionRow vdrPortalUserSession, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnSuccess = true;

            try
            {
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // Read with no IsNull test, unlike the columns below.
                    rcmd.Parameters.Add("@lngWPK", SqlDbType.BigInt).Value = vdrPortalUserSession.lngWPKPortalUserSession;
                }

                if (vdrPortalUserSession.IsNull("lngWFKPortalUser"))
                {
                    rcmd.Parameters.Add("@lngWFKPortalUser", SqlDbType.BigInt).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngWFKPortalUser", SqlDbType.BigInt).Value = vdrPortalUserSession.lngWFKPortalUser;
                }

                if (vdrPortalUserSession.IsNull("lngWFKPortalRegistration"))
                {
                    rcmd.Parameters.Add("@lngWFKPortalRegistration", SqlDbType.BigInt).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngWFKPortalRegistration", SqlDbType.BigInt).Value = vdrPortalUserSession.lngWFKPortalRegistration;
                }

                if (vdrPortalUserSession.IsNull("strEmailAddress"))
                {
                    // An empty string, not DBNull, is sent for a null address; with no size set,
                    // SqlClient sizes the parameter from the value.
                    rcmd.Parameters.Add("@strEmailAddress", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strEmailAddress", SqlDbType.NVarChar).Value = vdrPortalUserSession.strEmailAddress;
                }

                // lngenmStatus goes as Int, and a null status sends 0.
                if (vdrPortalUserSession.IsNull("lngenmStatus"))
                {
                    rcmd.Parameters.Add("@lngenmStatus", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmStatus", SqlDbType.Int).Value = vdrPortalUserSession.lngenmStatus;
                }

                if (vdrPortalUserSession.IsNull("strSessionToken"))
                {
                    // Null session and refresh tokens both go as empty strings, so the procedure
                    // cannot tell a null token from an empty one.
                    rcmd.Parameters.Add("@strSessionToken", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strSessionToken", SqlDbType.NVarChar).Value = vdrPortalUserSession.strSessionToken;
                }

                if (vdrPortalUserSession.IsNull("strRefreshToken"))
                {
                    rcmd.Parameters.Add("@strRefreshToken", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strRefreshToken", SqlDbType.NVarChar).Value = vdrPortalUserSession.strRefreshToken;
                }
            }
            catch (SqlException sqlErr)
            {
                blnSuccess = false;
                // Rethrown; any parameters added before the failure stay on the command.
                throw sqlErr;
            }
            catch (Exception Err)
            {
                blnSuccess = false;
                throw Err;
            }
            return blnSuccess;
        }
    }
}
