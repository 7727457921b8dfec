namespace OBROTOR.Classes.WebAPI.Responses
{
    /// <summary>
    /// Outcome of one portal call as the portal Web API gives it: a status text ("SUCCESS" or the
    /// reason it failed), the portal's and the local key of the record concerned, and a message.
    /// </summary>
    public class clsResult
    {
        #region Property Variables

        private string mstrStatus;
        private long mintPortalID;
        private int mintLocalID;
        private string mstrEntity;
        private string mstrMessage;
        private string mstrURL;

        #endregion

        #region Properties

        public string strStatus
        {
            get { return mstrStatus; }
            set { mstrStatus = value; }
        }

        public long intPortalID
        {
            get { return mintPortalID; }
            set { mintPortalID = value; }
        }

        public int intLocalID
        {
            get { return mintLocalID; }
            set { mintLocalID = value; }
        }

        public string strEntity
        {
            get { return mstrEntity; }
            set { mstrEntity = value; }
        }

        public string strMessage
        {
            get { return mstrMessage; }
            set { mstrMessage = value; }
        }

        public string strURL
        {
            get { return mstrURL; }
            set { mstrURL = value; }
        }

        #endregion
    }
}
