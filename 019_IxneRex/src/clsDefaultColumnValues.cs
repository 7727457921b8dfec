using System;

namespace IxneRex
{
    /// <summary>
    /// The value a parameter class sends for a null date column.
    /// </summary>
    public class clsDefaultColumnValues
    {
        /// <summary>
        /// DateTime cannot be a C# const, so this is static readonly instead.
        /// </summary>
        public static readonly DateTime dtm_DEFAULT_VALUE = new DateTime(1900, 1, 1);
    }
}
