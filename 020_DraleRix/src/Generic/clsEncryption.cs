using System;
using System.Text;

namespace DraleRix.Generic
{
    /// <summary>
    /// Encoding of the "user:password" tokens sent to and received from the portal API.
    /// </summary>
    public class clsEncryption
    {
        /// <summary>
        /// Base64 of the UTF-8 bytes of the text.
        /// </summary>
        public static string Base64Encode(string vstrText)
        {
            return Convert.ToBase64String(Encoding.UTF8.GetBytes(vstrText));
        }

        /// <summary>
        /// Decodes a Base64 "user:password" token and splits it at the first colon, so a password
        /// may itself hold colons. A token without a colon gives the whole text as the user name
        /// and an empty password.
        /// </summary>
        public static bool DecodeUsernamePassword(string vstrToken, ref string rstrUsername, ref string rstrPassword)
        {
            string strDecoded = Encoding.UTF8.GetString(Convert.FromBase64String(vstrToken));
            int intColon = strDecoded.IndexOf(':');

            if (intColon < 0)
            {
                rstrUsername = strDecoded;
                rstrPassword = "";
            }
            else
            {
                rstrUsername = strDecoded.Substring(0, intColon);
                rstrPassword = strDecoded.Substring(intColon + 1);
            }

            return true;
        }
    }
}
