namespace DraleRix.Payroll
{

    /// <summary>
    /// Module to contain the pay period details.
    /// </summary>
    internal class clsPayPeriod
    {
        /// <summary>
        /// This function gets the most popular Pay Period for a company.
        /// </summary>
        /// <returns>True if completed successfully.</returns>
        public bool GetMostPopularPayPeriod()
        {
            // Always returns false and does nothing else.
            return false;
        }
    }
}
