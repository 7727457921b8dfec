namespace CALDATIX
{
    /// <summary>
    /// One message of the business layer, such as a failed validation or an error, that callers
    /// collect in a list and show with its title, description, location and type.
    /// </summary>
    public class clsBLLMessage
    {
        private string mstrMessageTitle = "";
        private string mstrMessageDescription = "";
        private string mstrMessageLocation = "";
        private clsEnum.enmMessageType menmMessageType;

        public clsBLLMessage()
        {
        }

        public clsBLLMessage(string vstrMessageDescription, clsEnum.enmMessageType venmMessageType)
        {
            mstrMessageDescription = vstrMessageDescription;
            menmMessageType = venmMessageType;
        }

        public clsBLLMessage(string vstrMessageTitle, string vstrMessageLocation, string vstrMessageDescription, clsEnum.enmMessageType venmMessageType)
        {
            mstrMessageTitle = vstrMessageTitle;
            mstrMessageLocation = vstrMessageLocation;
            mstrMessageDescription = vstrMessageDescription;
            menmMessageType = venmMessageType;
        }

        public string MessageTitle
        {
            get { return mstrMessageTitle; }
            set { mstrMessageTitle = value; }
        }

        public string MessageDescription
        {
            get { return mstrMessageDescription; }
            set { mstrMessageDescription = value; }
        }

        public string MessageLocation
        {
            get { return mstrMessageLocation; }
            set { mstrMessageLocation = value; }
        }

        public clsEnum.enmMessageType MessageType
        {
            get { return menmMessageType; }
            set { menmMessageType = value; }
        }
    }
}
