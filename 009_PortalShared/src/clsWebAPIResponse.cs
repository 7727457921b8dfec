/*
 * Turns a WebException into an error message on the caller's list, so API failures can be reported
 * without throwing.
 */
using System.Collections.Generic;
using System.Net;
using DraleRix.Generic;
using PortalShared.Messages;

namespace PortalShared
{
    public class clsWebAPIResponse
    {

        /// <summary>
        /// When an HTTP response is present, the title is the status code name and the description
        /// is its reason text; a 404, for example, gives the title NotFound. The response is closed
        /// to release the connection. With no response, such as after a timeout or a DNS failure, a
        /// fixed generic description is used and no title is set.
        /// </summary>
        public void WebExceptionHandler(WebException exception, ref List<DraleRix.Generic.clsMessage> rlsBLLMessage)
        {
            clsMessage objBLLMessage;

            var response = exception.Response as HttpWebResponse;
            if (response != null)
            {
                objBLLMessage = new clsMessage();

                objBLLMessage.MessageTitle = response.StatusCode.ToString();
                objBLLMessage.MessageDescription = response.StatusDescription;
                objBLLMessage.MessageType = Enums.MessageType.Error;
                response.Close();

                rlsBLLMessage.Add(objBLLMessage);
            }
            else
            {
                objBLLMessage = new clsMessage();

                objBLLMessage.MessageDescription = "(500) An unexpected error occurred on the web server";
                objBLLMessage.MessageType = Enums.MessageType.Error;

                rlsBLLMessage.Add(objBLLMessage);
            }
        }
    }
}
