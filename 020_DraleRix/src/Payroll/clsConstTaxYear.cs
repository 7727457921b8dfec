using System;

namespace DraleRix.Payroll
{

    /// <summary>
    /// Module to contain tax year (and national insurance year).
    /// </summary>
    public class clsConstTaxYear
    {
        #region CONSTANTS
        public const string strTaxYear = "2016-2017";
        public const string strNextTaxYearLong = "2017-2018";
        /// <summary>
        /// Short forms join the two-digit years, so 2016-2017 becomes "1617". Previous, current and
        /// next must all move forward together each year.
        /// </summary>
        public const string strPreviousTaxYear = "1516";
        public const string strCurrentTaxYear = "1617";
        public const string strNextTaxYear = "1718";
        /// <summary>
        /// Convert.ToDateTime uses the current culture, so with US settings these strings are read
        /// as month/day. The string constants below do not go through this parsing.
        /// </summary>
        public readonly static DateTime dtmTaxYearStart = Convert.ToDateTime("06/04/2016");
        public readonly static DateTime dtmTaxYearEnd = Convert.ToDateTime("05/04/2017");
        public const string strTaxYearStart = "06/04/2016";
        public const string strTaxYearEnd = "05/04/2017";
        #endregion
    }
}
