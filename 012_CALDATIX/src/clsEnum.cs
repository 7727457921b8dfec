namespace CALDATIX
{
    public class clsEnum
    {
        /// <summary>
        /// Message severity levels. The declaration order gives Urgent the value 0 through
        /// Information 3, so reordering changes any stored or compared value. Error and
        /// SystemError follow; Info and Err are the other names that callers write for
        /// Information and Error.
        /// </summary>
        public enum enmMessageType
        { 
            Urgent, Critical, Warning, Information, Error, SystemError,
            Info = Information, Err = Error
        }
    }
}
