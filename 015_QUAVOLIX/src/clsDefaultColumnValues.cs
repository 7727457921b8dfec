/*
 * Shared fallback values per column type: zero, false, empty text, a "(None)" label and a fixed
 * early date.
 */
using System;

namespace BELNETIX
{
    public class clsDefaultColumnValues
    {
        public const int int_DEFAULT_VALUE = 0;
        public const double dbl_DEFAULT_VALUE = 0;
        public const bool bln_DEFAULT_VALUE = false;
        public const string str_DEFAULT_VALUE = "";
        public const string str_DEFAULT_NONE_VALUE = "(None)";
        /// <summary>
        /// DateTime cannot be a const, so static readonly is used instead.
        /// </summary>
        public static readonly DateTime dtm_DEFAULT_VALUE = new DateTime(1900, 1, 1);
    }
}
