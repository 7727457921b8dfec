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
        /// These dates are built from year, month and day, so they do not depend on the current
        /// culture. The string constants below are day/month/year and are not parsed here.
        /// </summary>
        public readonly static DateTime dtmTaxYearStart = new DateTime(2016, 4, 6);
        public readonly static DateTime dtmTaxYearEnd = new DateTime(2017, 4, 5);
        public const string strTaxYearStart = "06/04/2016";
        public const string strTaxYearEnd = "05/04/2017";
        #endregion
    }
}
