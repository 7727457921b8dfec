/*
 * Holds one business-layer message (title, location, description and type) and converts whole
 * lists of them to and from the shared library's message class. Each conversion maps a type onto
 * the nearest one in the other enum and appends to a list the caller passes by ref, so entries
 * already in that list stay. Round trips are not always exact, because several types fold into one
 * on each side; for example, Urgent goes out as Critical and comes back as Critical.
 */
using System.Collections.Generic;

namespace CALDATIX
{
    /// <summary>
    /// One message of the business layer, such as a failed validation or an error, that callers
    /// collect in a list and show with its title, description, location and type.
    /// </summary>
    public class clsBLLMessage
    {
        /// <summary>
        /// The text fields start as empty strings, so a constructor that skips title or location
        /// leaves them empty rather than null.
        /// </summary>
        private string mstrMessageTitle = "";
        private string mstrMessageDescription = "";
        private string mstrMessageLocation = "";
        /// <summary>
        /// No constructor default is given for this field. The parameterless constructor leaves it
        /// at the enum's default value until MessageType is set.
        /// </summary>
        private clsEnum.enmMessageType menmMessageType;

        /// <summary>
        /// Makes a message with all three text fields empty, for callers that fill it through the
        /// properties.
        /// </summary>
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

        /// <summary>
        /// Adds the shared library's messages to the list as business-layer messages of the
        /// nearest type: Success as Information, Failure as Error, Exception as SystemError.
        /// </summary>
        public void ConvertSharedMessageToBLLMessage(List<DraleRix.Generic.clsMessage> vlsMessage, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Both lists must be non-null. A null vlsMessage throws before anything is added, and
            // a null rlsBLLMessage throws on the first Add.
            foreach (DraleRix.Generic.clsMessage objMessage in vlsMessage)
            {
                clsEnum.enmMessageType enmMessageType;
                switch (objMessage.MessageType)
                {
                    case DraleRix.Generic.Enums.MessageType.Warning: enmMessageType = clsEnum.enmMessageType.Warning; break;
                    case DraleRix.Generic.Enums.MessageType.Error: case DraleRix.Generic.Enums.MessageType.Failure: enmMessageType = clsEnum.enmMessageType.Error; break;
                    case DraleRix.Generic.Enums.MessageType.Exception: enmMessageType = clsEnum.enmMessageType.SystemError; break;
                    case DraleRix.Generic.Enums.MessageType.Critical: enmMessageType = clsEnum.enmMessageType.Critical; break;
                    // Any shared type without its own case lands here, including Information
                    // itself, so every message gets a type.
                    default: enmMessageType = clsEnum.enmMessageType.Information; break;
                }
                // One new object is added per shared message. The shared message itself is left
                // unchanged.
                rlsBLLMessage.Add(new clsBLLMessage(objMessage.MessageTitle, objMessage.MessageLocation, objMessage.MessageDescription, enmMessageType));
            }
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

        /// <summary>
        /// Adds each business-layer message to the shared message list, with its title, location,
        /// description and the shared type of the same meaning (Urgent becomes Critical, SystemError
        /// becomes Exception).
        /// </summary>
        public void ConvertBLLMessageToSharedMessage(ref System.Collections.Generic.List<DraleRix.Generic.clsMessage> rlsSharedMessage, System.Collections.Generic.List<clsBLLMessage> vlsBLLMessage)
        {
            foreach (clsBLLMessage objBLLMessage in vlsBLLMessage)
            {
                DraleRix.Generic.Enums.MessageType enmType;

                switch (objBLLMessage.MessageType)
                {
                    // Urgent has no counterpart in the shared enum, so it shares Critical's
                    // mapping.
                    case clsEnum.enmMessageType.Urgent:
                    case clsEnum.enmMessageType.Critical:
                        enmType = DraleRix.Generic.Enums.MessageType.Critical;
                        break;
                    case clsEnum.enmMessageType.Warning:
                        enmType = DraleRix.Generic.Enums.MessageType.Warning;
                        break;
                    case clsEnum.enmMessageType.Information:
                        enmType = DraleRix.Generic.Enums.MessageType.Information;
                        break;
                    case clsEnum.enmMessageType.Error:
                        enmType = DraleRix.Generic.Enums.MessageType.Error;
                        break;
                    // SystemError, and any other type without a case, becomes Exception. This
                    // keeps a message that came in as Exception the same type after a round trip.
                    default:
                        enmType = DraleRix.Generic.Enums.MessageType.Exception;
                        break;
                }

                // The argument order is title, location, description, matching the four-argument
                // constructor used in the other direction.
                rlsSharedMessage.Add(new DraleRix.Generic.clsMessage(objBLLMessage.MessageTitle, objBLLMessage.MessageLocation, objBLLMessage.MessageDescription, enmType));
            }
        }
    }
}
