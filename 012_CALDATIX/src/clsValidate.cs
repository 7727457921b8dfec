/*
 * Checks an email string by parsing it with MailAddress and requiring the parsed address to match
 * exactly.
 */
namespace CALDATIX
{
    public class clsValidate
    {
        public bool ValidEmail(string vstrEmail)
        {
            try
            {
                if (vstrEmail == "")
                {
                    return false;
                }

                System.Net.Mail.MailAddress vMailAddress = new System.Net.Mail.MailAddress(vstrEmail);

                return vMailAddress.Address == vstrEmail;
                
            }
            catch
            {
                // Parse failures, including null input, return false.
                return false;
            }
        }

    }
}
