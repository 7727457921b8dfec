/*
 * Signs a user in to a portal with stored credentials, records each attempt that gets a reply, and
 * hands the new session back through a ref parameter. AuthenticateOnPortal reads the credentials,
 * submits them, and deserializes the JSON reply. It then branches on the body status. On "SUCCESS"
 * it stores the session, records the call under its token, and checks the result status with
 * clsValidation.ValidateResponse. Otherwise it records the call under "No Session" and reports the
 * portal's message. Errors collect in the shared message list rather than stopping the flow, so
 * one call can add several messages.
 */
using Newtonsoft.Json;
using CALDATIX;
using OBROTOR.Classes;
using OBROTOR.Classes.WebAPI.Responses;
using DraleRix.Generic;
using System;
using System.Collections.Generic;
using System.Net;

namespace CyteFen
{
    public class clsMain
    {
        /// <summary>
        /// Logs in with the stored portal credentials and records the attempt with
        /// CreateNewTransactionInTalmevik. Returns false if the credentials are missing, the
        /// response is not "SUCCESS", the record cannot be written, or validation fails. The
        /// reasons are added to rlsMessage. If the submit itself returns false, this also returns
        /// false, and any messages are whatever SubmitAuthenticateToPortal added.
        /// </summary>
        public static bool AuthenticateOnPortal(
          int lngFKUser,
          ref List<clsMessage> rlsMessage,
          ref clsUserSession robjUserSession)
        {
            string URL = "/User/Authenticate";
            string strRequestParam = "";
            string strResponse = "";
            string strResponseBody = "";

            // Starts true and is only ever cleared, so a failing check marks the call failed
            // without skipping the checks after it.
            bool blnResult = true;
            clsTransaction objPortalTransaction = new clsTransaction();

            object objResponse = new object();

            clsAuthenticateResponse objAuthResult = new clsAuthenticateResponse();

            try
            {
                string strPortalUsername = "";
                string strPortalPassword = "";
                JsonSerializerSettings settings;

                if (clsAccount.GetLoginForPortal(ref strPortalUsername, ref strPortalPassword))
                {
                    // The log keeps who signed in, not the password.
                    strRequestParam = strPortalUsername;

                    // Nulls in the reply are skipped, so properties keep the response class's own
                    // values, and JSON properties with no matching member raise no error.
                    settings = new JsonSerializerSettings
                    {
                        NullValueHandling = NullValueHandling.Ignore,
                        MissingMemberHandling = MissingMemberHandling.Ignore
                    };

                    if (clsWebApi.SubmitAuthenticateToPortal(URL, strPortalUsername, strPortalPassword, ref objResponse, ref strResponseBody, ref rlsMessage))
                    {
                        // The raw reply is kept as text for the record and also parsed. The cast
                        // throws if the reply is not a string, and the parse throws on invalid
                        // JSON; only WebException is caught below, so these reach the caller.
                        strResponse = (string)objResponse;
                        objAuthResult = JsonConvert.DeserializeObject<clsAuthenticateResponse>((string)objResponse, settings);

                        if (strResponseBody == "SUCCESS")
                        {
                            // The session is handed to the caller before the record and validation
                            // checks, so the caller holds it even when this method then returns
                            // false.
                            robjUserSession = objAuthResult.objUserSession;

                            if (!objPortalTransaction.CreateNewTransactionInTalmevik(
                                robjUserSession.strSessionToken,
                                URL,
                                strResponse,
                                strRequestParam,
                                lngFKUser,
                                ref rlsMessage))
                            {
                                // This method adds no message of its own here; any text comes from
                                // CreateNewTransactionInTalmevik.
                                blnResult = false;
                            }


                            // validate the response for successful authentication
                            if (!clsValidation.ValidateResponse(objAuthResult.objResult.strStatus,
                                objAuthResult.objResult.strMessage,
                                ref rlsMessage))
                            {
                                // Validation runs even after a failed record, so both failures can
                                // be reported. For example, a "SUCCESS" body with result status
                                // "BAD TOKEN" returns false with a "Bad Token" message, while the
                                // session is already set.
                                blnResult = false;
                            }
                        }
                        else
                        {
                            // The failed attempt is still recorded, under "No Session" in place of
                            // a token.
                            if (!objPortalTransaction.CreateNewTransactionInTalmevik(
                                "No Session",
                                URL,
                                strResponse,
                                strRequestParam,
                                lngFKUser,
                                ref rlsMessage))
                            {
                                rlsMessage.Add(new clsMessage("Login Failed", "Authenticate",
                                "Unable to insert transaction record.", DraleRix.Generic.Enums.MessageType.Exception));
                            }


                            // This is added whether or not the record was written, so a failed
                            // insert leaves two messages: the insert error, then the portal's
                            // text.
                            rlsMessage.Add(new clsMessage("Login Failed", "Authenticate",
                                objAuthResult.objResult.strMessage, DraleRix.Generic.Enums.MessageType.Exception));
                            blnResult = false;
                        }
                    }
                    else
                    {
                        blnResult = false;
                    }
                }
                else
                {
                    clsMessage objMessage = new clsMessage();

                    objMessage.MessageTitle = "Authentication Error";
                    objMessage.MessageDescription = "Portal credentials not found. Please ensure that they have been provided.";
                    objMessage.MessageType = DraleRix.Generic.Enums.MessageType.Exception;
                    rlsMessage.Add(objMessage);
                    blnResult = false;
                }
            }
            catch (WebException)
            {
                // A network failure reaches the caller as a WebException, with no result returned.
                throw;
            }

            return blnResult;
        }
    }
}
