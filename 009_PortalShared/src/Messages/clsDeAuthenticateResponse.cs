/*
 * Has the same shape as clsAuthenticateResponse: a clsResult plus a clsUserSession. Each property
 * only reads or writes its own field, so setting one has no effect on the other.
 */
namespace PortalShared.Messages
{
    public class clsDeAuthenticateResponse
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
