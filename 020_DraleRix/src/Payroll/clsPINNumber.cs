namespace DraleRix.Payroll
{
    /// <summary>
    /// Module to contain the PIN number from HMRC.
    /// </summary>
    public class clsPINNumber
    {
        private const string strPin2014To2015 = "PIN_PLACEHOLDER_2014_2015";
        private const string strPin2015To2016 = "PIN_PLACEHOLDER_2015_2016";
        private const string strPin2016To2017 = "PIN_PLACEHOLDER_2016_2017";

        /// <summary>
        /// These public values repeat the private per-year values and have to be updated by hand
        /// when the year moves on.
        /// </summary>
        public const string strPinPrev = "PIN_PLACEHOLDER_2015_2016";
        public const string strPin = "PIN_PLACEHOLDER_2016_2017";

    }
}
