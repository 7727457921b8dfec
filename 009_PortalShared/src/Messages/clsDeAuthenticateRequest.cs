/*
 * Sends one clsUserSession in the request; its property stores the value as given and is null by
 * default.
 */
namespace PortalShared.Messages
{
    public class clsDeAuthenticateRequest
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
