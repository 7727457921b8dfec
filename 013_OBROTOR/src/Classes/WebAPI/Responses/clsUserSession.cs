namespace OBROTOR.Classes.WebAPI.Responses
{
    /// <summary>
    /// A signed-in portal user's session as the portal Web API gives it: who the user is, the
    /// session token sent as the bearer token and the refresh token sent in X-TOKEN.
    /// </summary>
    public class clsUserSession
    {
        #region Property Variables

        private long mintWPKPortalRegistration;
        private long mintWPKPortalUser;
        private string mstrEmailAddress;
        private string mstrForename;
        private string mstrSurname;
        private string mstrSessionToken;
        private string mstrRefreshToken;

        #endregion

        #region Properties

        public long intWPKPortalRegistration
        {
            get { return mintWPKPortalRegistration; }
            set { mintWPKPortalRegistration = value; }
        }

        public long intWPKPortalUser
        {
            get { return mintWPKPortalUser; }
            set { mintWPKPortalUser = value; }
        }

        public string strEmailAddress
        {
            get { return mstrEmailAddress; }
            set { mstrEmailAddress = value; }
        }

        public string strForename
        {
            get { return mstrForename; }
            set { mstrForename = value; }
        }

        public string strSurname
        {
            get { return mstrSurname; }
            set { mstrSurname = value; }
        }

        public string strSessionToken
        {
            get { return mstrSessionToken; }
            set { mstrSessionToken = value; }
        }

        public string strRefreshToken
        {
            get { return mstrRefreshToken; }
            set { mstrRefreshToken = value; }
        }

        #endregion
    }
}
