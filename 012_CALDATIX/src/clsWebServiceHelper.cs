/*
 * Sends an HTTP request with HttpWebRequest and returns the body as a string, with helpers to turn
 * XML or JSON text into objects. SubmitWebServiceRequest drives the steps in order.
 * GetWebServiceRequest sets the method and the content and accept types mapped from the enums,
 * then custom headers are added and the UTF-8 body is written. Finally GetResultStringFromResponse
 * sends the request and reads the reply. HTTP and network failures become entries in the caller's
 * message list rather than exceptions; other exceptions are rethrown.
 */
using System;
using System.Net;
using System.Net.Security;
using System.Collections.Specialized;
using System.Text;
using System.Collections.Generic;
using System.IO;
using System.Xml;
using Newtonsoft.Json;
using System.Xml.Serialization;
using DraleRix.WebService.Enums;
using DraleRix.WebService.EnumConversion;

namespace CALDATIX
{
    public class clsWebServiceHelper
    {

        /// <summary>
        /// The result is the response step's alone: the write step either returns true or throws,
        /// so its value is overwritten. Headers and ContentLength are set before
        /// WriteContentIntoRequestStream opens the request stream, since HttpWebRequest rejects
        /// header changes after that. vstrContent must not be null, because its byte count is taken
        /// first.
        /// </summary>
        public Boolean SubmitWebServiceRequest(string vstrURL, string vstrRequestMethod, string vstrContent, RequestContentType venmContentType, ResponseAcceptType venmAcceptType, NameValueCollection vnvcHeaders, ref string vstrStringResponse, ref List<clsBLLMessage> rlsBLLErrors)
        {
            Boolean booReturn = true;

            try
            {
                HttpWebRequest objWebrequest = GetWebServiceRequest(vstrURL, vstrRequestMethod, venmContentType, venmAcceptType);

                // ContentLength is the UTF-8 byte count, not the character count, which matches
                // what is written; for example, a body of "é" is 2 bytes.
                objWebrequest.ContentLength = Encoding.UTF8.GetByteCount(vstrContent);
                if (vnvcHeaders.Count > 0)
                {

                    objWebrequest.Headers.Add(vnvcHeaders);

                }
                //Write content to requeststream
                if (vstrContent.Trim().Length > 0)
                {

                    // Content that is empty or only whitespace is not written to the stream.
                    booReturn = WriteContentIntoRequestStream(vstrContent, ref objWebrequest);

                }

                booReturn = GetResultStringFromResponse(objWebrequest, ref vstrStringResponse, ref rlsBLLErrors);

            }

            catch (Exception ex)
            {
                booReturn = false;
                throw ex;
            }
            return booReturn;
        }

        /// <summary>
        /// Builds the request without sending it; every request gets PreAuthenticate and buffered
        /// writes turned on.
        /// </summary>
        private HttpWebRequest GetWebServiceRequest(string vstrURL, string vstrRequestMethod, RequestContentType venmContentType, ResponseAcceptType venmAcceptType)
        {
            string strAcceptType = "";
            string strContentType = "";
            HttpWebRequest objWebrequest;
            DraleRix.WebService.EnumConversion.clsEnumConversion objConversion = new DraleRix.WebService.EnumConversion.clsEnumConversion();

            try
            {
                objConversion.GetAcceptTypeFromEnum(ref strAcceptType, venmAcceptType);
                objConversion.GetContentTypeFromEnum(ref strContentType, venmContentType);
                objWebrequest = (HttpWebRequest)WebRequest.Create(vstrURL);

                objWebrequest.Method = vstrRequestMethod;
                objWebrequest.ContentType = strContentType;
                objWebrequest.PreAuthenticate = true;
                objWebrequest.AllowWriteStreamBuffering = true;
                objWebrequest.Accept = strAcceptType;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return objWebrequest;
        }

        /// <summary>
        /// Encodes the text as UTF-8 and writes all of it to the request stream; disposing the
        /// stream completes the body. Returns true or throws.
        /// </summary>
        private Boolean WriteContentIntoRequestStream(string vstrContent, ref HttpWebRequest vobjRequest)
        {
            Boolean booReturn = true;

            Byte[] ByteArray = new Byte[0];
            UTF8Encoding objUTF8 = new UTF8Encoding();
            try
            {
                ByteArray = objUTF8.GetBytes(vstrContent);
                using (Stream objStreamContent = vobjRequest.GetRequestStream())
                {
                    objStreamContent.Write(ByteArray, 0, ByteArray.Length);
                }

            }
            catch (Exception ex)
            {
                booReturn = false;
                throw ex;
            }

            return booReturn;
        }

        /// <summary>
        /// Sends the request and reads the reply. A status other than 200 that arrives without an
        /// exception, such as 201 or 204, adds a Critical message, leaves strResponseString
        /// unchanged and still returns true. Error statuses and transport failures surface as a
        /// WebException instead.
        /// </summary>
        private Boolean GetResultStringFromResponse(HttpWebRequest vobjRequest, ref string strResponseString, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean booReturn = true;
            clsBLLMessage objMessage = new clsBLLMessage();

            try
            {
                using (HttpWebResponse objResponse = (HttpWebResponse)vobjRequest.GetResponse())
                {

                    if (objResponse.StatusCode != HttpStatusCode.OK)
                    {
                        objMessage.MessageType = clsEnum.enmMessageType.Critical;
                        objMessage.MessageDescription = objResponse.StatusDescription;
                        rlsBLLMessage.Add(objMessage);

                    }
                    else
                    {

                        strResponseString = GetResponseString(objResponse);
                    }
                }
            }

            catch (WebException ex)
            {
                // For an HTTP error the title is the status code name, such as NotFound for a 404.
                // When no response came back, for example on a timeout, the WebExceptionStatus
                // name is used instead. The message is marked Urgent and false is returned.
                HttpWebResponse objErrorResponse = ex.Response as HttpWebResponse;
                objMessage.MessageDescription = ex.Message;
                objMessage.MessageLocation = "clsWebServiceHelper";
                objMessage.MessageTitle = objErrorResponse != null ? objErrorResponse.StatusCode.ToString() : ex.Status.ToString();
                if (objErrorResponse != null)
                {
                    // Closing the error response releases its connection.
                    objErrorResponse.Close();
                }
                objMessage.MessageType = clsEnum.enmMessageType.Urgent;
                rlsBLLMessage.Add(objMessage);
                booReturn = false;

            }
            catch (Exception ex)
            {
                booReturn = false;
                throw ex;
            }

            return booReturn;
        }
        /// <summary>
        /// Reads the whole body with ASCII, so bytes above 127 come back as '?' whatever charset
        /// the response declares.
        /// </summary>
        private string GetResponseString(HttpWebResponse vobjResponse)
        {
            string strReturn = "";
            try
            {
                Encoding enc = System.Text.Encoding.ASCII;
                using (System.IO.StreamReader loResponseStream = new System.IO.StreamReader(vobjResponse.GetResponseStream(), enc))
                {

                    strReturn = loResponseStream.ReadToEnd();


                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return strReturn;
        }

        /// <summary>
        /// Deserialises into vobjTargetType and returns the result as object for the caller to
        /// cast. DTDs are prohibited, so a document with a DOCTYPE throws XmlException, and a null
        /// resolver means no external resources are fetched. Malformed or mismatched XML throws and
        /// is rethrown.
        /// </summary>
        public Boolean DeserialiseXMLString(string vstrStringToDeserialise, Type vobjTargetType, ref object robjReturn)
        {
            Boolean booReturn = true;

            XmlSerializer objSerializer = new XmlSerializer(vobjTargetType);
            XmlReaderSettings objReaderSettings = new XmlReaderSettings();
            objReaderSettings.DtdProcessing = DtdProcessing.Prohibit;
            objReaderSettings.XmlResolver = null;

            try
            {
                using (TextReader reader = new StringReader(vstrStringToDeserialise))
                using (XmlReader objXmlReader = XmlReader.Create(reader, objReaderSettings))
                {
                    robjReturn = objSerializer.Deserialize(objXmlReader);

                }

            }

            catch (Exception ex)
            {
                booReturn = false;
                throw ex;
            }

            return booReturn;
        }

        /// <summary>
        /// With no target type, Json.NET returns a JObject or JArray for JSON objects and arrays,
        /// which the caller must navigate or convert.
        /// </summary>
        public Boolean DeserialiseJSONString(string vstrStringToDeserialise, ref object robjReturn)
        {
            Boolean booReturn = true;

            try
            {
                robjReturn = JsonConvert.DeserializeObject(vstrStringToDeserialise);
            }

            catch (Exception ex)
            {
                booReturn = false;
                throw ex;
            }

            return booReturn;
        }
    }
}
