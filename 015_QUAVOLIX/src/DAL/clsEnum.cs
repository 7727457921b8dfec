namespace QUAVOLIX
{
    /// <summary>
    /// Enumerations of the target-side data layer.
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
