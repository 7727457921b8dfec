/*
 * Signs a user in to and out of the portal web API and keeps the resulting session in ASP.NET
 * session state. AuthenticateOnPortal picks a login route, hands the credentials to
 * clsWebAPIHelper.GetLoginData, deserializes the JSON reply and, when the status header reads
 * SUCCESS, stores the returned clsUserSession under the USER_SESSION key, which the helper's token
 * refresh later reads and rewrites. DeAuthenticateOnPortal sends a logout request built from a
 * session object the caller supplies. Both methods report problems by appending to the caller's
 * message list and returning false; web failures become messages, while any other exception
 * propagates.
 */
using System;
using System.Collections.Generic;
using System.Net;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using System.Data.SqlClient;

using IxneRex.Datasets.Standard;


using DraleRix.Generic;
using Microsoft.Win32;

using PortalShared.Messages;

using Newtonsoft.Json;

namespace PortalShared.General
{
    public class clsAuthentication
    {
        /// <summary>
        /// Returns true only when the portal reports SUCCESS. The session token comes back through
        /// rstrSessionToken, and the full session object is placed in HTTP session state. Setting
        /// vblnLogOutExistingSession switches to a route that clears the user's existing server
        /// session before logging in.
        /// </summary>
        public bool AuthenticateOnPortal(string vstrUsername, string vstrPassword, ref string rstrSessionToken, ref List<DraleRix.Generic.clsMessage> rlsBLLMessage, bool vblnLogOutExistingSession = false)
        {
            //Declarations
            bool blnReturn = true;
            string strDataSent = "";
            string strDataReceived = "";
            string strStatus = "";
            string strURI = "";
            clsUserSession objUserSession = new clsUserSession();
            clsWebAPIHelper objWebAPIHelper = new clsWebAPIHelper();
            Validation objValidation = new Validation();
            DraleRix.Generic.clsMessage objBLLMessage = new DraleRix.Generic.clsMessage();

            try
            {
                // Credentials count as missing when they are blank after trimming, so a password
                // of three spaces is rejected here without any web call.
                if (vstrUsername.Trim().Length > 0 && vstrPassword.Trim().Length > 0)
                {

                    // Ignoring nulls and unknown members lets one reply type read both success
                    // bodies, which carry a session object, and failure bodies, which carry only a
                    // result.
                    JsonSerializerSettings settings = new JsonSerializerSettings
                    {
                        NullValueHandling = NullValueHandling.Ignore,
                        MissingMemberHandling = MissingMemberHandling.Ignore
                    };

                    object objResponse = new object();

                    // Check if this is the clear current session and log in content
                    if (vblnLogOutExistingSession)
                    {
                        strURI = "User/ClearUserSessionAndLogin";
                    }
                    else
                    {
                        strURI = "User/Login"; // Create URI object for portal
                    }

                    // vData is an empty string, which serializes to the JSON text "" and reaches
                    // the query as ?data=%22%22. GetLoginData rethrows web errors rather than
                    // converting them, so HTTP failures land in the WebException catch below. A
                    // false return here means the status header was missing and a message has
                    // already been added.
                    if (objWebAPIHelper.GetLoginData("", strURI, vstrUsername, vstrPassword, ref strDataSent, ref strDataReceived, ref objResponse, ref strStatus, ref rlsBLLMessage))
                    {
                        // The body is deserialized before the status is checked because the
                        // failure branch needs objResult from it.
                        clsAuthenticateResponse objAuthenticateResponse = JsonConvert.DeserializeObject<clsAuthenticateResponse>((string)objResponse, settings);

                        // The status comes from the X-API-STATUS response header, not from the
                        // JSON body.
                        if (strStatus != "SUCCESS") // Check if the request was deemed successful
                        {
                            blnReturn = false;
                            rlsBLLMessage.Add(new clsMessage(objAuthenticateResponse.objResult.strEntity, "", objAuthenticateResponse.objResult.strMessage, DraleRix.Generic.Enums.MessageType.Error));
                        }
                        else // We have an authorised result
                        {
                            objUserSession = objAuthenticateResponse.objUserSession;
                            rstrSessionToken = objUserSession.strSessionToken;
                            // Stored under USER_SESSION so that later calls can find it; the
                            // helper's token refresh reads and overwrites this same key.
                            HttpContext.Current.Session["USER_SESSION"] = objUserSession;
                        }
                    }
                    else
                    {
                        blnReturn = false;
                    }
                }
                else
                {
                    objBLLMessage.MessageTitle = "Authentication Error";
                    objBLLMessage.MessageDescription = "Portal credentials not found. Please ensure that they have been provided.";
                    objBLLMessage.MessageType = Enums.MessageType.Error;

                    rlsBLLMessage.Add(objBLLMessage);
                    blnReturn = false; // Set to error if there was a problem
                }
            }
            catch (System.Net.WebException webEx)
            {
                blnReturn = false; // Set to error if there was a problem

                clsWebAPIResponse objWebAPIResponse = new clsWebAPIResponse();

                // Turns the HTTP status into a message for the caller instead of throwing.
                objWebAPIResponse.WebExceptionHandler(webEx, ref rlsBLLMessage);
            }
            catch (Exception e)
            {
                blnReturn = false; // Set to error if there was a problem

                // Exceptions other than web errors are not reported as messages; they propagate to
                // the caller.
                throw e;
            }

            return blnReturn;
        }

        /// <summary>
        /// Logs the user session out of the Portal.
        /// <param name="vobjUserSession">The user session holding the details for access on the Portal API</param>
        /// <param name="rlsBLLMessage">The return for error reporting in the usual format</param>
        /// <returns>Result Indicator</returns>
        /// </summary>
        public bool DeAuthenticateOnPortal(clsUserSession vobjUserSession, ref List<DraleRix.Generic.clsMessage> rlsBLLMessage)
        {
            //Declarations
            bool blnReturn = true;
            string strDataSent = "";
            string strDataReceived = "";
            string strStatus = "";
            clsDeAuthenticateRequest objDeAuthenticateRequest = new clsDeAuthenticateRequest();
            clsWebAPIHelper objWebAPIHelper = new clsWebAPIHelper();
            Validation objValidation = new Validation();
            DraleRix.Generic.clsMessage objBLLMessage = new DraleRix.Generic.clsMessage();

            try
            {
                // A null session skips the request entirely; the method then returns true and adds
                // no message.
                if(vobjUserSession != null)
                {
                    // The refresh token, not the session token, is passed as the token argument.
                    // That PostObjectData overload puts it in the refresh header together with the
                    // e-mail address.
                    string strSessionToken = vobjUserSession.strRefreshToken;

                    // The request body is an empty clsDeAuthenticateRequest sent with PUT. A false
                    // return means PostObjectData has already turned the web error into messages.
                    if (objWebAPIHelper.PostObjectData(objDeAuthenticateRequest, @"User/Logout", vobjUserSession.strEmailAddress, "PUT", ref strSessionToken, ref strDataSent, ref strDataReceived, ref strStatus, ref rlsBLLMessage))
                    {
                        clsDeAuthenticateResponse objDeAuthenticateResponse = JsonConvert.DeserializeObject<clsDeAuthenticateResponse>(strDataReceived);
                        if (strStatus == "SUCCESS") // Check if the request was deemed successful
                        {
                            objBLLMessage = new clsMessage();
                            objBLLMessage.MessageTitle = strStatus;
                            // Description and location are filled only when the reply carries a
                            // result; otherwise the message has just the title and type.
                            if (objDeAuthenticateResponse.objResult != null)
                            {
                                objBLLMessage.MessageDescription = "User logged out";
                                objBLLMessage.MessageLocation = objDeAuthenticateResponse.objResult.strEntity;
                            }

                            objBLLMessage.MessageType = DraleRix.Generic.Enums.MessageType.Information;

                            rlsBLLMessage.Add(objBLLMessage);
                        }
                        else
                        {
                            // A failure reply without objResult adds no message at all, but the
                            // method still returns false.
                            if (objDeAuthenticateResponse.objResult != null)
                            {
                                objBLLMessage = new clsMessage();
                                objBLLMessage.MessageTitle = "Logout Error";
                                
                                objBLLMessage.MessageDescription = objDeAuthenticateResponse.objResult.strMessage;
                                objBLLMessage.MessageLocation = objDeAuthenticateResponse.objResult.strEntity;

                                // The body's status can differ from the header status, so the
                                // message type follows the body: an inner SUCCESS is logged as
                                // Information even though the call counts as failed.
                                if (objDeAuthenticateResponse.objResult.strStatus == "SUCCESS")
                                {
                                    objBLLMessage.MessageType = Enums.MessageType.Information;
                                }
                                else
                                {
                                    objBLLMessage.MessageType = Enums.MessageType.Error;
                                }

                                rlsBLLMessage.Add(objBLLMessage);
                            }
                            
                            blnReturn = false; // Set to error if there was a problem
                        }
                    }
                    else
                    {
                        blnReturn = false; // Set to error if there was a problem
                    }
                }
            }
            catch (System.Net.WebException webEx)
            {
                blnReturn = false; // Set to error if there was a problem

                clsWebAPIResponse objWebAPIResponse = new clsWebAPIResponse();

                objWebAPIResponse.WebExceptionHandler(webEx, ref rlsBLLMessage);
            }
            catch (Exception e)
            {
                blnReturn = false; // Set to error if there was a problem
                throw e;
            }

            return blnReturn;
        }
    }
}
