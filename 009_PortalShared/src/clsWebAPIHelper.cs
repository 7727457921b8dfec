/*
 * Builds JSON requests to the portal API with WebClient, sends them, and reads back the body and
 * the X-API-STATUS header. Each call sets the JSON content type, adds auth headers through
 * clsSecurity, serializes the payload and takes the base address from GetAPIURI. The post
 * overloads send the JSON as the body and turn WebExceptions into messages; the get and login
 * calls pass it as a data query parameter and rethrow WebExceptions. After a call, a returned
 * X-TOKEN header replaces the stored refresh token, either in HTTP session state or in the
 * clsUserSession the caller passed, depending on the overload.
 */
using System;
using System.Data;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using System.Net;
using DraleRix.Generic;
using System.Text;
using System.Web;
using Newtonsoft.Json;
using System.Collections.Generic;

using PortalShared.Messages;

namespace PortalShared
{
    public class clsWebAPIHelper
    {
        /// <summary>
        /// For callers without a session object: clsSecurity supplies the bearer header on its own,
        /// and any new refresh token is written back to HTTP session state. Returns false only on a
        /// WebException, whose details become messages. A non-SUCCESS status still returns true, so
        /// callers must check rstrStatus.
        /// </summary>
        public bool PostObjectData(object vData, string strURI, string vstrUsername, string vstrHttpMethod, ref string vstrRefreshToken, ref string rstrDataSent, ref string rstrDataReceived, ref string rstrStatus, ref List<clsMessage> rlsBLLMessage)
        {
            //Declarations
            bool blnReturn = true;
            clsSecurity objSecurity = new clsSecurity();
            clsMessage objMessage = new clsMessage();

            try
            {
                WebClient objWebClient = new WebClient();

                objWebClient.Headers[HttpRequestHeader.ContentType] = "application/json";

                objSecurity.AddBearerToken(ref objWebClient);
                // The refresh header pairs the username with the refresh token; the server may
                // answer with a replacement token in X-TOKEN.
                objSecurity.AddRefreshHeader(vstrUsername, vstrRefreshToken, ref objWebClient);

                string strData = JsonConvert.SerializeObject(vData);

                rstrDataSent = strData;

                // vstrHttpMethod chooses the verb, so the same code serves POST and PUT. The
                // address is the environment base plus strURI.
                rstrDataReceived = objWebClient.UploadString(GetAPIURI() + strURI, vstrHttpMethod, strData);

                // Must run after the upload, because WebClient fills ResponseHeaders only once a
                // response has arrived.
                CheckStatusAndRefreshToken(objWebClient, ref rstrStatus);

            }
            catch (WebException webEx)
            {
                blnReturn = false;

                clsWebAPIResponse objWebAPIResponse = new clsWebAPIResponse();

                objWebAPIResponse.WebExceptionHandler(webEx, ref rlsBLLMessage);
            }
            catch (Exception e)
            {
                blnReturn = false;
                throw e;
            }

            return blnReturn;

        }

        /// <summary>
        /// Works like the overload above, but takes both tokens from objUserSession and updates
        /// that object in place when a new refresh token arrives, leaving HTTP session state alone.
        /// </summary>
        public bool PostObjectData(object vData, string strURI, string vstrUsername, string vstrHttpMethod, clsUserSession objUserSession, ref string rstrDataSent, ref string rstrDataReceived, ref string rstrStatus, ref List<clsMessage> rlsBLLMessage)
        {
            //Declarations
            bool blnReturn = true;
            clsSecurity objSecurity = new clsSecurity();
            clsMessage objMessage = new clsMessage();

            try
            {
                WebClient objWebClient = new WebClient();

                objWebClient.Headers[HttpRequestHeader.ContentType] = "application/json";

                objSecurity.AddBearerToken(objUserSession.strSessionToken, ref objWebClient);
                objSecurity.AddRefreshHeader(vstrUsername, objUserSession.strRefreshToken, ref objWebClient);

                string strData = JsonConvert.SerializeObject(vData);

                rstrDataSent = strData;

                rstrDataReceived = objWebClient.UploadString(GetAPIURI() + strURI, vstrHttpMethod, strData);

                CheckStatusAndRefreshToken(objWebClient, ref rstrStatus, objUserSession);
            }
            catch (WebException webEx)
            {
                blnReturn = false;

                clsWebAPIResponse objWebAPIResponse = new clsWebAPIResponse();

                objWebAPIResponse.WebExceptionHandler(webEx, ref rlsBLLMessage);
            }
            catch (Exception e)
            {
                blnReturn = false;
                throw e;
            }

            return blnReturn;

        }

        /// <summary>
        /// Sends the payload as a URL query value rather than as a body. WebExceptions are
        /// rethrown, so callers need their own handler, and rlsBLLMessage is not written here.
        /// </summary>
        public bool GetObjectData(object vData, string strURI, string vstrUsername, string vstrRefreshToken, ref string rstrDataSent, ref string rstrDataReceived, ref object robjResponse, ref string rstrStatus, ref List<clsMessage> rlsBLLMessage)
        {
            //Declarations
            bool blnReturn = true;
            clsSecurity objSecurity = new clsSecurity();
            clsMessage objMessage = new clsMessage();

            try
            {
                WebClient objWebClient = new WebClient();

                objWebClient.Headers[HttpRequestHeader.ContentType] = "application/json";

                objSecurity.AddBearerToken(ref objWebClient);
                objSecurity.AddRefreshHeader(vstrUsername, vstrRefreshToken, ref objWebClient);

                string strData = JsonConvert.SerializeObject(vData);

                rstrDataSent = strData;

                objWebClient.Encoding = Encoding.UTF8;
                // The JSON is escaped for the query: an object serialized as {"id":5} becomes
                // ?data=%7B%22id%22%3A5%7D. UTF-8 is set first so that non-ASCII text in the reply
                // decodes correctly.
                robjResponse = objWebClient.DownloadString(GetAPIURI() + strURI + "?data=" + Uri.EscapeDataString(strData));

                rstrDataReceived = (string)robjResponse;

                CheckStatusAndRefreshToken(objWebClient, ref rstrStatus);
            }
            catch (WebException webEx)
            {
                blnReturn = false;

                throw webEx;
            }
            catch (Exception e)
            {
                blnReturn = false;
                throw e;
            }

            return blnReturn;
        }

        /// <summary>
        /// Session-object version of the call above; refreshed tokens go into objUserSession
        /// instead of HTTP session state.
        /// </summary>
        public bool GetObjectData(object vData, string strURI, string vstrUsername, clsUserSession objUserSession, ref string rstrDataSent, ref string rstrDataReceived, ref object robjResponse, ref string rstrStatus, ref List<clsMessage> rlsBLLMessage)
        {
            //Declarations
            bool blnReturn = true;
            clsSecurity objSecurity = new clsSecurity();
            clsMessage objMessage = new clsMessage();

            try
            {
                WebClient objWebClient = new WebClient();

                objWebClient.Headers[HttpRequestHeader.ContentType] = "application/json";

                objSecurity.AddBearerToken(objUserSession.strSessionToken, ref objWebClient);
                objSecurity.AddRefreshHeader(vstrUsername, objUserSession.strRefreshToken, ref objWebClient);

                string strData = JsonConvert.SerializeObject(vData);

                rstrDataSent = strData;

                objWebClient.Encoding = Encoding.UTF8;
                robjResponse = objWebClient.DownloadString(GetAPIURI() + strURI + "?data=" + Uri.EscapeDataString(strData));

                rstrDataReceived = (string)robjResponse;

                CheckStatusAndRefreshToken(objWebClient, ref rstrStatus, objUserSession);
            }
            catch (WebException webEx)
            {
                blnReturn = false;

                throw webEx;
            }
            catch (Exception e)
            {
                blnReturn = false;
                throw e;
            }

            return blnReturn;
        }

        /// <summary>
        /// Reads the outcome from the X-API-STATUS header. When that header is absent the status
        /// becomes FAILED and any X-TOKEN is ignored. Returns true unless an exception escapes.
        /// </summary>
        private bool CheckStatusAndRefreshToken(WebClient client, ref string rstrStatus)
        {
            //Declarations
            bool blnReturn = true;

            try
            {
                if (client.ResponseHeaders["X-API-STATUS"] != null)
                {
                    rstrStatus = client.ResponseHeaders["X-API-STATUS"].ToString();

                    // Check for X-TOKEN value and process if it has returned
                    if (client.ResponseHeaders["X-TOKEN"] != null)
                    {
                        RegenerateLocalRefreshToken(client);
                    }
                }
                else
                {
                    rstrStatus = "FAILED";
                }
            }
            catch (Exception e)
            {
                blnReturn = false;

                throw e;
            }

            return blnReturn;
        }

        private bool CheckStatusAndRefreshToken(WebClient client, ref string rstrStatus, clsUserSession vobjUserSession)
        {
            //Declarations
            bool blnReturn = true;

            try
            {
                if (client.ResponseHeaders["X-API-STATUS"] != null)
                {
                    rstrStatus = client.ResponseHeaders["X-API-STATUS"].ToString();

                    // Check for X-TOKEN value and process if it has returned
                    if (client.ResponseHeaders["X-TOKEN"] != null)
                    {
                        RegenerateLocalRefreshToken(client, vobjUserSession);
                    }
                }
                else
                {
                    rstrStatus = "FAILED";
                }
            }
            catch (Exception e)
            {
                blnReturn = false;

                throw e;
            }

            return blnReturn;
        }

        /// <summary>
        /// The X-TOKEN value is decoded into a username and password pair, and only the password
        /// half is kept as the new refresh token. The session object is fetched, changed and stored
        /// back under USER_SESSION, the same key AuthenticateOnPortal writes.
        /// </summary>
        private bool RegenerateLocalRefreshToken(WebClient client)
        {
            bool blnReturn = true;
            string strEncodedToken = "";
            string strUsername = "";
            string strPassword = "";

            try
            {
                clsUserSession objUserSession = clsSecurity.GetUserSessionObject();
                strEncodedToken = client.ResponseHeaders["X-TOKEN"].ToString();

                DraleRix.Generic.clsEncryption.DecodeUsernamePassword(strEncodedToken, ref strUsername, ref strPassword);

                objUserSession.strRefreshToken = strPassword;

                HttpContext.Current.Session["USER_SESSION"] = objUserSession;
            }
            catch (Exception e)
            {
                blnReturn = false;
                throw e;
            }

            return blnReturn;
        }

        /// <summary>
        /// Changes the caller's object in place; the decoded username is discarded here as well.
        /// </summary>
        private bool RegenerateLocalRefreshToken(WebClient client, clsUserSession vobjUserSession)
        {
            bool blnReturn = true;
            string strEncodedToken = "";
            string strUsername = "";
            string strPassword = "";

            try
            {
                strEncodedToken = client.ResponseHeaders["X-TOKEN"].ToString();

                DraleRix.Generic.clsEncryption.DecodeUsernamePassword(strEncodedToken, ref strUsername, ref strPassword);

                vobjUserSession.strRefreshToken = strPassword;
            }
            catch (Exception e)
            {
                blnReturn = false;
                throw e;
            }

            return blnReturn;
        }

        /// <summary>
        /// Login call: the credentials go in an auth header instead of a refresh header. Unlike the
        /// other calls it does not process X-TOKEN, and a missing status header sets FAILED, adds a
        /// message and returns false. WebExceptions are rethrown.
        /// </summary>
        public bool GetLoginData(object vData, string strURI, string vstrUsername, string vstrPassword, ref string rstrDataSent, ref string rstrDataReceived, ref object robjResponse, ref string rstrStatus, ref List<clsMessage> rlsBLLMessage)
        {
            //Declarations
            bool blnReturn = true;
            clsSecurity objSecurity = new clsSecurity();
            clsMessage objMessage = new clsMessage();

            try
            {
                WebClient objWebClient = new WebClient();

                objWebClient.Headers[HttpRequestHeader.ContentType] = "application/json";

                objSecurity.AddBearerToken(ref objWebClient);
                objSecurity.AddAuthHeader(vstrUsername, vstrPassword, ref objWebClient);

                string strData = JsonConvert.SerializeObject(vData);

                rstrDataSent = strData;

                objWebClient.Encoding = Encoding.UTF8;

                robjResponse = objWebClient.DownloadString(GetAPIURI() + strURI + "?data=" + Uri.EscapeDataString(strData));

                rstrDataReceived = (string)robjResponse;

                // Login has no refresh step, so the status header is read directly here instead of
                // through CheckStatusAndRefreshToken.
                if (objWebClient.ResponseHeaders["X-API-STATUS"] != null)
                {
                    rstrStatus = objWebClient.ResponseHeaders["X-API-STATUS"].ToString();
                }
                else
                {
                    rstrStatus = "FAILED";

                    rlsBLLMessage.Add(new clsMessage("Login Failed","Response Headers","No API status returned", Enums.MessageType.Error));

                    blnReturn = false;
                }
            }
            catch (WebException webEx)
            {
                blnReturn = false;

                throw webEx;
            }
            catch (Exception e)
            {
                blnReturn = false;
                throw e;
            }

            return blnReturn;
        }

        /// <summary>
        /// Picks the API base address from a numeric Environment value in the local machine
        /// registry. A number matching one of the four compared environment enum values yields that
        /// environment's host plus the API path. Any other number leaves the result empty, so
        /// callers end up with strURI alone, for example "User/Login". A value not judged numeric
        /// falls back to the local development address.
        /// </summary>
        public static string GetAPIURI()
        {
            string strReturn = "";

            //Local
            string strEnvironment = "";
            string strProdURI = "https://p1.portal.example/"; // PUBLIC
            string strProdAPI = "api/v0.2/";
            string strStageURI = "https://s1.portal.example/"; // STAGING
            string strStageAPI = "api/v0.2/";
            string strTestURI = "https://t1.portal.example/"; // TEST
            string strTestAPI = "api/v0.2/";
            string strLocalURI = "http://localhost:55038/"; // LOCAL
            string strLocalAPI = "api/v0.2/";
            try
            {
                // Registry.GetValue returns the null default when the key or the value is absent.
                // The cast expects the value to be stored as a string.
                strEnvironment = (string)Microsoft.Win32.Registry.GetValue(@"HKEY_LOCAL_MACHINE\SOFTWARE\TALMEVIK", "Environment", null);
                
                if (DraleRix.Generic.clsMath.IsNumber(strEnvironment))
                {
                    if (Convert.ToInt32(strEnvironment) == (int)DraleRix.clsEnums.Environment.Prod)
                    {
                        strReturn = strProdURI + strProdAPI;
                    }
                    else if (Convert.ToInt32(strEnvironment) == (int)DraleRix.clsEnums.Environment.Stage)
                    {
                        strReturn = strStageURI + strStageAPI;
                    }
                    else if (Convert.ToInt32(strEnvironment) == (int)DraleRix.clsEnums.Environment.Test)
                    {
                        strReturn = strTestURI + strTestAPI;
                    }
                    else
                    {
                        if (Convert.ToInt32(strEnvironment) == (int)DraleRix.clsEnums.Environment.Local)     
                        {
                          strReturn = strLocalURI+ strLocalAPI;
                        }                      
                    }
                }
                else
                {
                    // For Dev - No registry value or non-numeric value
                    strReturn = "http://localhost:55038/" + strLocalAPI; // For Dev
                }
            }
            catch (Exception e)
            {
                throw e;
            }
            return strReturn;
        }
    }
}
