/*
 * Turns a portal result status into pass or fail and records the reason for a failure in the
 * caller's message list. It also checks that a user session carries a token. ValidateResponse is
 * what AuthenticateOnPortal uses to judge the authentication result.
 */
using OBROTOR.Classes.WebAPI.Responses;
using DraleRix.Generic;
using System;
using System.Collections.Generic;
using System.Net;

namespace CyteFen
{
    public class clsValidation
    {
        /// <summary>
        /// Compares the status with exact, case-sensitive equality, so "success" or a null status
        /// fails like any unknown value.
        /// </summary>
        public static bool ValidateResponse(string strResult, string strMessage, ref List<clsMessage> rlsBLLError)
        {
            bool blnResult;
            clsMessage objMessage = new clsMessage();

            try
            {
                // check if reponse is success
                //LEVEL 1 VALIDATION: if the response is a success
                if (strResult == "SUCCESS")
                {
                    blnResult = true;
                }
                else if (strResult == "BAD TOKEN")
                {
                    // A bad token gets its own titled message with a location, which sets it apart
                    // from other failures in the list.
                    blnResult = false;
                    objMessage.MessageTitle = "Bad Token";
                    objMessage.MessageDescription = strMessage;
                    objMessage.MessageLocation = "Validate Response";
                    objMessage.MessageType = DraleRix.Generic.Enums.MessageType.Exception;

                    rlsBLLError.Add(objMessage);
                }
                else
                {
                    // Any other status, including null, adds a message whose text is the server's
                    // message.
                    rlsBLLError.Add(new clsMessage(
                        strMessage,
                        DraleRix.Generic.Enums.MessageType.Exception));
                    blnResult = false;
                }

            }
            catch (WebException)
            {
                // Both catches rethrow unchanged, so failures such as a null message list reach
                // the caller.
                throw;
            }
            catch (Exception)
            {
                throw;
            }
            return blnResult;
        }

        /// <summary>
        /// Unlike ValidateResponse, this is an instance method. A null session throws and is
        /// rethrown, while a null or empty token adds "Invalid Session Token" and returns false.
        /// </summary>
        public bool ValidateToken(clsUserSession vobjUserSession, ref List<clsMessage> rlsBLLError)
        {
            bool blnResult = true;

            try
            {
                //LEVEL 1 VALIDATION: if vstrToken is a valid token
                if (!string.IsNullOrEmpty(vobjUserSession.strSessionToken))
                {
                    if (vobjUserSession.strSessionToken.Length == 0)
                    {
                        rlsBLLError.Add(new clsMessage(
                            "Invalid Session Token",
                            DraleRix.Generic.Enums.MessageType.Exception));
                        blnResult = false;
                    }
                    else
                    {
                        blnResult = true;
                    }
                }
                else
                {
                    rlsBLLError.Add(new clsMessage(
                        "Invalid Session Token",
                        DraleRix.Generic.Enums.MessageType.Exception));
                    blnResult = false;
                }

            }
            catch (WebException)
            {
                throw;
            }
            catch (Exception)
            {
                throw;
            }
            return blnResult;
        }
    }
}
