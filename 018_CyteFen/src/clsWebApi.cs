using BELNETIX;
using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using System.Net;
using System.Text;

using CALDATIX;

using Microsoft.Win32;
using Newtonsoft.Json;

using DraleRix;
using DraleRix.Generic;


namespace CyteFen
{
    class clsWebApi
    {
        /// <summary>
        /// Sends vobj to the portal as JSON after signing in as vlngFKUser. Returns false when
        /// sign-in fails, since blnSuccess starts false and is only replaced when the submit runs;
        /// rlsMessage carries the reason for a failed sign-in.
        /// </summary>
        public static bool SubmitObjectToPortal(
            object vobj
            , int vlngFKUser
            , string vstrURI
            , DraleRix.WebResponse.Enums.Action vstrHTTP
            , ref List<clsMessage> rlsMessage)
        {
            try
            {
                bool blnSuccess = false;
                string strUsername = "";
                string strPassword = "";
                string strSerialisedObject = "";
                string strDataReceived = "";
                string strStatus = "";
                // Filled by AuthenticateOnPortal and then used for the bearer and refresh headers,
                // so it must stay ahead of the submit.
                OBROTOR.Classes.WebAPI.Responses.clsUserSession objUserSession = new OBROTOR.Classes.WebAPI.Responses.clsUserSession();

                // get login details
                clsAccount.GetLoginForPortal(
                    ref strUsername
                    , ref strPassword);

                // authenticate with portal
                if (clsMain.AuthenticateOnPortal(vlngFKUser, ref rlsMessage, ref objUserSession))
                {
                    // serialise the object
                    strSerialisedObject = SerialiseObjectToJSON(vobj);

                    // submit the json
                    blnSuccess = SubmitJSONToPortal(
                        strSerialisedObject
                        , vstrURI
                        , strUsername
                        , vstrHTTP.ToString()
                        , objUserSession
                        , ref strDataReceived
                        , ref strStatus
                        , ref rlsMessage
                        );
                }

                // strDataReceived and strStatus are filled but never handed back to the caller.
                return blnSuccess;
            }
            catch (Exception ex)
            {
                // Rethrowing with "throw ex" resets the stack trace to this line.
                throw ex;
            }
        }
        private static string SerialiseObjectToJSON(object vobj)
        {
            try
            {
                string outputJsonString = "";

                outputJsonString = JsonConvert.SerializeObject(vobj);

                return outputJsonString;
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }
        /// <summary>
        /// strURI is relative to GetAPIURI, as in SubmitAuthenticateToPortal. rstrStatus and
        /// rlsBLLMessage are never written here, and the method only ever returns true; failures
        /// arrive as exceptions from UploadString.
        /// </summary>
        internal static bool SubmitJSONToPortal(string strJSON
            , string strURI
            , string vstrUsername
            , string vstrHttpMethod
            , OBROTOR.Classes.WebAPI.Responses.clsUserSession objUserSession
            , ref string rstrDataReceived
            , ref string rstrStatus
            , ref List<clsMessage> rlsBLLMessage
            )
        {
            try
            {
                bool blnSuccess = true;
                clsMessage objSharedMessage = new clsMessage();
                clsSecurity objSecurity = new clsSecurity();

                // WebClient resets its Headers after each request, so the headers have to be set
                // on every new client before the upload.
                WebClient client = new WebClient();
                client.Headers[HttpRequestHeader.ContentType] = "application/json";

                // setup headers
                objSecurity.AddBearerToken(
                    objUserSession.strSessionToken
                    , ref client
                    );
                // The refresh header carries the username together with the refresh token next to
                // the bearer token.
                objSecurity.AddRefreshHeader(
                    vstrUsername
                    , objUserSession.strRefreshToken
                    , ref client
                    );

                // upload
                rstrDataReceived = client.UploadString(GetAPIURI() + strURI, vstrHttpMethod, strJSON);

                return blnSuccess;
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }
        /// <summary>
        /// Signs in through a GET to GetAPIURI() + strURI, so strURI must be relative to the
        /// versioned API root. Success depends only on an X-API-STATUS response header being
        /// present; its value is passed back in rstrStatus and is not checked here.
        /// </summary>
        internal static bool SubmitAuthenticateToPortal(string strURI
            , string vstrUsername
            , string vstrPassword
            , ref object robjResponse
            , ref string rstrStatus
            , ref List<clsMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            clsMessage objSharedMessage = new clsMessage();
            clsSecurity objSecurity = new clsSecurity();

            try
            {
                // These settings are never passed to a serializer in this method.
                JsonSerializerSettings jsonSettings = new JsonSerializerSettings
                {
                    NullValueHandling = NullValueHandling.Ignore,
                    MissingMemberHandling = MissingMemberHandling.Ignore
                };

                WebClient client = new WebClient();
                client.Headers[HttpRequestHeader.ContentType] = "application/json";

                // setup headers
                objSecurity.AddBearerToken(ref client);
                objSecurity.AddAuthHeader(vstrUsername, vstrPassword, ref client);
                // Set before the download so the response body is decoded as UTF-8.
                client.Encoding = Encoding.UTF8;

                // download
                // The raw response string is returned as an object; callers must deserialise it
                // themselves.
                robjResponse = client.DownloadString(GetAPIURI() + strURI); // what we've received from the web service

                // check what we've received
                if (client.ResponseHeaders["X-API-STATUS"] != null)
                {
                    rstrStatus = client.ResponseHeaders["X-API-STATUS"].ToString();
                }
                else
                {
                    // A missing status header counts as a failed login, even though the HTTP call
                    // itself succeeded.
                    rstrStatus = "FAILED";
                    rlsBLLMessage.Add(new clsMessage("Login Failed", "Response Headers", "No API status returned", Enums.MessageType.Failure));
                    blnSuccess = false;
                }
                return blnSuccess;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
        }
        #region "Utility"
        /// <summary>
        /// Picks the base address from the value Environment of HKLM\SOFTWARE\TALMEVIK. A non-numeric
        /// value falls back to local. A number that matches no environment returns "".
        /// </summary>
        internal    static string GetAPIURI()
        {
            string strURI = "";

            string strHKLM = "";

            string strProdURI = "https://p1.portal.example/";
            string strProdAPI = "api/v0.2/";

            string strStageURI = "https://s1.portal.example/";
            string strStageAPI = "api/v0.2/";

            string strTestURI = "https://t1.portal.example/";
            string strTestAPI = "api/v0.2/";

            string strLocalURI = "http://localhost:55038/";
            // Unlike the other environments, this has no trailing slash, so a relative path
            // appended to it joins without a separator. For example, "api/v0.2" + "login" gives
            // "api/v0.2login".
            string strLocalAPI = "api/v0.2";

            try
            {
                // This reads the value Environment of the key SOFTWARE\TALMEVIK under HKLM. If the
                // value is absent, null is passed to IsNumber.
                strHKLM = (string)Registry.GetValue(@"HKEY_LOCAL_MACHINE\SOFTWARE\TALMEVIK", "Environment", null);

                if (clsMath.IsNumber(strHKLM))
                {
                    if (Convert.ToInt32(strHKLM) == (int)clsEnums.Environment.Prod) // Prod
                    {
                        strURI = strProdURI + strProdAPI;
                    }
                    else if (Convert.ToInt32(strHKLM) == (int)clsEnums.Environment.Stage) // Stage
                    {
                        strURI = strStageURI + strStageAPI;
                    }
                    else if (Convert.ToInt32(strHKLM) == (int)clsEnums.Environment.Test) // test
                    {
                        strURI = strTestURI + strTestAPI;
                    }
                    else if (Convert.ToInt32(strHKLM) == (int)clsEnums.Environment.Local) // Local
                    {
                        strURI = strLocalURI + strLocalAPI;
                    }
                }
                else
                {
                    strURI = strLocalURI + strLocalAPI;
                }

                return strURI;
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        #endregion
    }
}
