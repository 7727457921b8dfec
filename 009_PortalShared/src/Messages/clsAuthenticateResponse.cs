/*
 * Returns a clsResult alongside a clsUserSession, the same session type the matching request
 * carries, so a caller reads both the outcome and a session object from one reply.
 */
namespace PortalShared.Messages
{
    public class clsAuthenticateResponse
    {
        private clsResult mobjResult;
        private clsUserSession mobjUserSession;

        public clsResult objResult
        {
            get
            {
                return mobjResult; 
            }
            set
            {
                mobjResult = value; 
            }
        }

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
