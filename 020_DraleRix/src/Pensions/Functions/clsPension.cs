using DraleRix.Pensions.Constants;
using System;

namespace DraleRix.Pensions.Functions
{
    /// <summary>
    /// Module to contain scheme logic.
    /// </summary>
    public class clsPension
    {
        /// <summary>
        /// This function gets the current contribution rates.
        /// </summary>
        /// <param name="dtmDate">The date you would like in the phasing period.</param>
        /// <param name="blnReliefAtSource">Whether the scheme is using Relief at Source to determine based on the 80% employee contribution.</param>
        /// <param name="rdblEE">The returned employee rate.</param>
        /// <param name="rdblER">The returned employer rate.</param>
        /// <returns>True if the calculation completed successfully.</returns>
        public bool GetContributionRates(DateTime dtmDate, bool blnReliefAtSource, ref double rdblEE, ref double rdblER)
        {
            bool blnReturn = true;

            try
            {
                // First, draw upon the first phasing date
                if (dtmDate < AEPhasingDates.dtmFIRST_PHASING_PERIOD)
                {
                    if (blnReliefAtSource)
                    {
                        rdblEE = 0.8;
                        rdblER = 1.00;
                    }
                    else
                    {
                        rdblEE = 1.00;
                        rdblER = 1.00;
                    }
                }
                // Second, compare to the second phasing date
                else if (dtmDate >= AEPhasingDates.dtmFIRST_PHASING_PERIOD && dtmDate < AEPhasingDates.dtmSECOND_PHASING_PERIOD)
                {
                    if (blnReliefAtSource)
                    {
                        rdblEE = 1.60;
                        rdblER = 3.00;
                    }
                    else
                    {
                        rdblEE = 2.00;
                        rdblER = 3.00;
                    }
                }
                // Third, on or after the second phasing date
                else if (dtmDate >= AEPhasingDates.dtmSECOND_PHASING_PERIOD)
                {
                    if (blnReliefAtSource)
                    {
                        rdblEE = 2.4;
                        rdblER = 5.00;
                    }
                    else
                    {
                        rdblEE = 3.00;
                        rdblER = 5.00;
                    }
                }
            }
            catch (Exception exc)
            {
                throw exc;
            }

            return blnReturn;
        }

    }
}
