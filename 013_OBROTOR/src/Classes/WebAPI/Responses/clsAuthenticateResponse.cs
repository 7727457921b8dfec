/*
 * Carries a clsResult and a clsUserSession together as one response object; each sits in a private
 * field behind a get/set property that stores and returns it with no checks.
 */
using OBROTOR.Classes.WebAPI.Standard;

namespace OBROTOR.Classes.WebAPI.Responses
{
    public class clsAuthenticateResponse
    {
        #region Property Variables

        private clsResult mobjResult;
        private clsUserSession mobjUserSession;

        #endregion

        #region Properties

        public clsResult objResult
        {
            get { return mobjResult; }
            set { mobjResult = value; }
        }

        public clsUserSession objUserSession
        {
            get { return mobjUserSession; }
            set { mobjUserSession = value; }
        }

        #endregion
    }
}
