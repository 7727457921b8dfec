/*
 * Adds authentication headers to an outgoing WebClient and stores the session token as a cookie.
 * AddSessionTokenToCookie writes the SessionToken cookie that the parameterless AddBearerToken
 * reads from the incoming request to build an Authorization Bearer header. AddAuthHeader and
 * AddRefreshHeader encode email and secret the same way and also send the developer key. The
 * header methods return true or rethrow, never returning false.
 */
using System;
using PortalShared.Messages;
using System.Net;
using DraleRix.Generic;

namespace PortalShared
{
    public class clsSecurity
    {
        const string strDEVELOPER_KEY = "YOUR_DEVELOPER_KEY";

        public bool AddBearerToken(ref WebClient robjClient)
        {
            bool blnProcessed = true;
            try
            {
                // Each level is checked before the next is read, so outside a web request, or with
                // no SessionToken cookie or an empty one, no header is added and the method still
                // returns true.
                if (System.Web.HttpContext.Current != null)
                {
                    if (System.Web.HttpContext.Current.Request != null)
                    {
                        if (System.Web.HttpContext.Current.Request.Cookies.Count > 0)
                        {
                            if (System.Web.HttpContext.Current.Request.Cookies["SessionToken"] != null)
                            {
                                if (!string.IsNullOrEmpty(System.Web.HttpContext.Current.Request.Cookies["SessionToken"].Value))
                                {
                                    robjClient.Headers.Add("Authorization", "Bearer " + System.Web.HttpContext.Current.Request.Cookies["SessionToken"].Value);
                                }
                            }
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                blnProcessed = false;
                throw ex;
            }
            return blnProcessed;
        }

        public bool AddBearerToken(string strToken, ref WebClient robjClient)
        {
            bool blnProcessed = true;
            try
            {
                // A null strToken throws here and is rethrown; an empty one adds no header and
                // returns true.
                if (strToken.Length > 0)
                {
                    robjClient.Headers.Add("Authorization", "Bearer " + strToken);
                }
            }
            catch (Exception ex)
            {
                blnProcessed = false; ;
                throw ex;
            }
            return blnProcessed;
        }

        /// <summary>
        /// Adds a header called X-AUTH which contains the username:password in base64 encoded form
        /// </summary>
        public bool AddAuthHeader(string vstrEmailAddress, string vstrPasswordOrRefreshToken, ref WebClient robjClient)
        {
            bool blnProcessed = true;
            string strToken = "";
            try
            {
                // For email a@b and password p, the text passed to Base64Encode is a@b:p.
                strToken = clsEncryption.Base64Encode(vstrEmailAddress + ":" + vstrPasswordOrRefreshToken);

                robjClient.Headers.Add("X-AUTH", strToken);
                robjClient.Headers.Add("X-DEVELOPER-KEY", strDEVELOPER_KEY);
            }
            catch (Exception ex)
            {
                blnProcessed = false;
                throw ex;
            }
            return blnProcessed;
        }

        public bool AddRefreshHeader(string vstrEmailAddress, string vstrPasswordOrRefreshToken, ref WebClient robjClient)
        {
            bool blnProcessed = true;
            string strToken = "";
            try
            {
                strToken = clsEncryption.Base64Encode(vstrEmailAddress + ":" + vstrPasswordOrRefreshToken);

                // Differs from AddAuthHeader only in using X-TOKEN instead of X-AUTH.
                robjClient.Headers.Add("X-TOKEN", strToken);
                robjClient.Headers.Add("X-DEVELOPER-KEY", strDEVELOPER_KEY);
            }
            catch (Exception ex)
            {
                blnProcessed = false;
                throw ex;
            }
            return blnProcessed;
        }

        public static clsUserSession GetUserSessionObject()
        {
            // This instance never reaches the caller: the lookup below replaces it, or the catch
            // returns null.
            clsUserSession objUserSession = new clsUserSession();
            try
            {
                // A missing USER_SESSION entry yields null and the cast of null succeeds; no
                // HttpContext or session, or a value of another type, throws and leads to null
                // instead.
                objUserSession = (clsUserSession)System.Web.HttpContext.Current.Session["USER_SESSION"];
            }
            catch (Exception)
            {
                return null;
            }
            return objUserSession;
        }

        public static void AddSessionTokenToCookie(string strToken)
        {
            // The LastVisit name and timestamp value given to the constructor are both overwritten
            // next, so the cookie appended is SessionToken holding strToken.
            System.Web.HttpCookie loginCookie = new System.Web.HttpCookie("LastVisit", DateTime.Now.ToString());
            loginCookie.HttpOnly = true;
            loginCookie.Name = "SessionToken";
            loginCookie.Value = strToken;
            // No Expires is set, so browsers keep it as a session cookie; with no current
            // HttpContext this throws, as there is no try block.
            System.Web.HttpContext.Current.Response.AppendCookie(loginCookie);
        }
    }
}
