namespace IxneRex
{
    /// <summary>
    /// Enumerations of the portal data layer.
    /// </summary>
    public class clsEnum
    {
        /// <summary>
        /// Which statement a parameter class fills: only Update sends the key.
        /// </summary>
        public enum enmSQLOperation
        {
            Insert,
            Update
        }
    }
}
