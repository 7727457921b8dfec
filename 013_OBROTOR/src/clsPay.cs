/*
 * Turns a tax month number into the last day of that month, counted from the tax year start
 * constant.
 */
using System;

namespace OBROTOR
{
    /// <summary>
    /// Pay calculations of the target (2016/17) tax year.
    /// </summary>
    public class clsPay
    {
        public DateTime GetEndOfTaxMonth(int vintTaxWM, bool blnNextTaxYear)
        {
            DateTime retValue;

            if (blnNextTaxYear)
            {
                retValue = DraleRix.Payroll.clsConstTaxYear.dtmTaxYearStart.AddYears(1);
                // With the flag on, month 13 becomes month 1 of the following year.
                vintTaxWM -= 12;
            }
            else
            {
                retValue = (DraleRix.Payroll.clsConstTaxYear.dtmTaxYearStart);
            }

            // Month N ends the day before month N+1 begins.
            return retValue.AddMonths(vintTaxWM).AddDays(-1);
        }
    }
}
