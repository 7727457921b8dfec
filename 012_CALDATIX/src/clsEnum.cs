namespace CALDATIX
{
    public class clsEnum
    {
        /// <summary>
        /// Message severity levels. The declaration order gives Urgent the value 0 through
        /// Information 3, so reordering changes any stored or compared value.
        /// </summary>
        public enum enmMessageType
        { 
            Urgent, Critical, Warning, Information
        }
    }
}
