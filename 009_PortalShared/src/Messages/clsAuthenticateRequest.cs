/*
 * Holds a single clsUserSession as the request body; the property stores it as given and defaults
 * to null.
 */
namespace PortalShared.Messages
{
    public class clsAuthenticateRequest
    {
        private clsUserSession mobjUserSession; 

        public clsUserSession objUserSession
        {
            get
            {
                return mobjUserSession; 
            }
            set
            {
                mobjUserSession = value; 
            }
        }
    }
}
