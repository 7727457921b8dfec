/*
 * Maps the request body and response formats onto the media types sent in the Content-Type and
 * Accept headers: JSON becomes application/json and XML becomes application/xml. Both methods take
 * the ref string first, and return false without changing it for a value that is not one of the
 * two members.
 */
using DraleRix.WebService.Enums;

namespace DraleRix.WebService.EnumConversion
{
    /// <summary>
    /// The media types sent in the Content-Type and Accept headers.
    /// </summary>
    public class clsEnumConversion
    {
        public bool GetContentTypeFromEnum(ref string rstrContentType, RequestContentType venmContentType)
        {
            switch (venmContentType)
            {
                case RequestContentType.JSON:
                    rstrContentType = "application/json";
                    return true;
                case RequestContentType.XML:
                    rstrContentType = "application/xml";
                    return true;
                // A value cast from an int outside the enum, such as 2, falls here.
                default:
                    return false;
            }
        }

        public bool GetAcceptTypeFromEnum(ref string rstrAcceptType, ResponseAcceptType venmAcceptType)
        {
            switch (venmAcceptType)
            {
                case ResponseAcceptType.JSON:
                    rstrAcceptType = "application/json";
                    return true;
                case ResponseAcceptType.XML:
                    rstrAcceptType = "application/xml";
                    return true;
                default:
                    return false;
            }
        }
    }
}
