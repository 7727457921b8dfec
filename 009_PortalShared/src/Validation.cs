/*
 * Turns a portal status string into a pass or fail answer and, on failure, adds an error message
 * to the caller's list; a second method rejects empty tokens. Neither method makes a network call,
 * and both only rethrow what they catch.
 */
using System;
using System.Net;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using DraleRix.Generic;

using System.Collections.Generic;


using PortalShared.Messages;

namespace PortalShared
{
    public class Validation
    {
        /// <summary>
        /// Handles three cases. SUCCESS passes with no message. BAD TOKEN adds an error titled BAD
        /// TOKEN with the given text and a fixed location. Any other value, null included, adds a
        /// plain error carrying strMessage; for example, strResult "FAILED" returns false with
        /// strMessage as the error text.
        /// </summary>
        public bool ValidateResponse(string strResult, string strMessage, ref List<clsMessage> rlsBLLError)
        {
            bool blnReturn = true;
            clsMessage objBLLError = new clsMessage();

            try
            {
                if (strResult == "SUCCESS") // Check if the request was deemed successful
                {
                    blnReturn = true;
                }
                else if (strResult == "BAD TOKEN") // Check if the request failed on a Token
                {
                    blnReturn = false;

                    objBLLError.MessageTitle = "BAD TOKEN";
                    objBLLError.MessageDescription = strMessage;
                    objBLLError.MessageLocation = "SyncCompany";
                    objBLLError.MessageType = Enums.MessageType.Error;
                    rlsBLLError.Add(objBLLError);
                }
                else
                {
                    rlsBLLError.Add(new clsMessage(strMessage, Enums.MessageType.Error));
                    blnReturn = false;
                }
            }
            catch (WebException webEx)
            {
                throw webEx;
            }
            catch (Exception e)
            {
                throw e;
            }

            return blnReturn;
        }

        /// <summary>
        /// Only a zero-length string fails; a token made of spaces has a length above zero and
        /// passes.
        /// </summary>
        public bool ValidateToken(string strToken, ref List<clsMessage> rlsBLLError)
        {
            bool blnReturn;

            try
            {
                // If the token is blank, return an error
                if (strToken.Length == 0)
                {
                    rlsBLLError.Add(new clsMessage("BAD TOKEN", Enums.MessageType.Error));
                    blnReturn = false;
                }
                else
                {
                    blnReturn = true;
                }
            }
            catch (WebException webEx)
            {
                throw webEx;
            }
            catch (Exception e)
            {
                throw e;
            }

            return blnReturn;
        }
    }
}
