namespace DraleRix.Payroll
{
    /// <summary>
    /// This module is for all calculations and limits supported by TALMEVIK.
    /// </summary>
    public class clsCalculation
    {
        /// <summary>
        /// An annual amount in whole pounds.
        /// </summary>
        public const int intEmploymentAllowanceLimit = 3000;
    }
}
