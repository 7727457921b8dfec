namespace DraleRix.Generic
{
    /// <summary>
    /// A message passed back to the caller: a title, where it arose, what happened and how
    /// serious it is.
    /// </summary>
    public class clsMessage
    {
        public string MessageTitle { get; set; }
        public string MessageLocation { get; set; }
        public string MessageDescription { get; set; }
        public Enums.MessageType MessageType { get; set; }

        public clsMessage()
        {
            MessageTitle = "";
            MessageLocation = "";
            MessageDescription = "";
        }

        /// <summary>
        /// The text becomes the description; title and location stay empty.
        /// </summary>
        public clsMessage(string vstrMessage, Enums.MessageType venmMessageType) : this()
        {
            MessageDescription = vstrMessage;
            MessageType = venmMessageType;
        }

        public clsMessage(string vstrTitle, string vstrLocation, string vstrDescription, Enums.MessageType venmMessageType)
        {
            MessageTitle = vstrTitle;
            MessageLocation = vstrLocation;
            MessageDescription = vstrDescription;
            MessageType = venmMessageType;
        }
    }
}
