/*
 * Adds authentication headers to a WebClient before a request, and reads the user session kept in
 * ASP.NET session state. The bearer methods take the token either from the current request's
 * "SessionToken" cookie or from the caller. The other two send Base64 of "email:secret" together
 * with a fixed developer key, under X-AUTH or X-TOKEN.
 */
using OBROTOR.Classes.WebAPI.Responses;
using DraleRix.Generic;
using System;
using System.Net;
using System.Web;

namespace CyteFen
{
    public class clsSecurity
    {
        private const string strDEVELOPER_KEY = "YOUR_DEVELOPER_KEY";

        /// <summary>
        /// Adds a header only inside a web request whose "SessionToken" cookie is present and
        /// non-empty; otherwise the client is left unchanged. Each header method in this class
        /// either returns true or throws.
        /// </summary>
        public bool AddBearerToken(ref WebClient robjClient)
        {
            bool blnResult = true;
            try
            {   // this method runs if the function is responding to the event source being the web page
                if (HttpContext.Current != null)
                {
                    if (HttpContext.Current.Request != null && HttpContext.Current.Request.Cookies.Count > 0)
                    {
                        if (HttpContext.Current.Request.Cookies["SessionToken"] != null)
                        {
                            if (!string.IsNullOrEmpty(HttpContext.Current.Request.Cookies["SessionToken"].Value))
                            {
                                robjClient.Headers.Add("Authorization", "Bearer " + HttpContext.Current.Request.Cookies["SessionToken"].Value);
                            }
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }
            return blnResult;
        }

        /// <summary>
        /// Because Headers.Add appends, calling either bearer method twice on one client gives
        /// Authorization two values.
        /// </summary>
        public bool AddBearerToken(string strToken, ref WebClient robjClient)
        {
            bool blnResult = true;
            try
            {
                // A null token throws here and is rethrown; an empty token adds no header.
                if (strToken.Length > 0)
                {
                    robjClient.Headers.Add("Authorization", "Bearer " + strToken);
                }
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }
            return blnResult;
        }

        public bool AddAuthHeader(string vstrEmailAddress, string vstrPasswordOrRefreshToken, ref WebClient robjClient)
        {
            bool blnResult = true;
            string strEncoded = "";

            try
            {
                strEncoded = DraleRix.Generic.clsEncryption.Base64Encode(vstrEmailAddress + ":" + vstrPasswordOrRefreshToken);

                robjClient.Headers.Add("X-AUTH", strEncoded);
                robjClient.Headers.Add("X-DEVELOPER-KEY", strDEVELOPER_KEY);
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }
            return blnResult;
        }

        public bool AddRefreshHeader(string vstrEmailAddress, string vstrPasswordOrRefreshToken, ref WebClient robjClient)
        {
            bool blnResult = true;
            string strEncoded = "";

            try
            {
                strEncoded = DraleRix.Generic.clsEncryption.Base64Encode(vstrEmailAddress + ":" + vstrPasswordOrRefreshToken);

                // The encoding matches AddAuthHeader; only the header name differs.
                robjClient.Headers.Add("X-TOKEN", strEncoded);
                robjClient.Headers.Add("X-DEVELOPER-KEY", strDEVELOPER_KEY);
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }
            return blnResult;
        }

        public static clsUserSession GetUserSessionObject()
        {
            clsUserSession objUserSession = new clsUserSession();

            try
            {
                // Returns null when there is no HTTP context or session, or when the stored item
                // is not a clsUserSession. A missing "USER_SESSION" entry also yields null.
                objUserSession = (clsUserSession)HttpContext.Current.Session["USER_SESSION"];
            }
            catch (Exception)
            {
                return null;
            }

            return objUserSession;
        }
    }
}
