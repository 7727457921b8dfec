using System;

namespace DraleRix.Generic.Constants
{
    public class clsDefaultColumnValues
    {
        /// <summary>
        /// The date that stands for "not set" in date columns, the same as the data layer's
        /// clsDefaultColumnValues. Callers test "&lt;= dtm_DEFAULT_VALUE" for not set, so the
        /// older 01/01/1800 sentinel that some rows hold also counts as not set. DateTime cannot
        /// be a C# const, so this is static readonly instead.
        /// </summary>
        public static readonly DateTime dtm_DEFAULT_VALUE = new DateTime(1900, 1, 1);
    }
}
