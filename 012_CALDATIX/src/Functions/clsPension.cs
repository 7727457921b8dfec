/*
 * Works out the start and end dates of a pension pay reference period for a company, tax period
 * and pay frequency, and checks whether a company has a fund carrying the "Nest" beneficiary type
 * with employee links. Week-based frequencies count whole weeks and the rest count months. Either
 * kind reads the company's stored pay date for the period, or lays dates out from the current tax
 * year's start. The scheme checks read the company row, then its "Nest" funds, then each fund's
 * employee links, and share no state between calls.
 */
using System;
using BELNETIX;
using Enums = DraleRix.Payroll.Enums;
using DraleRix.Payroll;
using CALDATIX;
using System.Data;

namespace CALDATIX.Functions
{
    public class clsPension
    {
        /// <summary>
        /// Function to return referance start and end date of pension period
        /// </summary>
        public bool ReturnPayReferencePeriod(int vintPKCompany, Enums.PayFrequency venmPayFrequency, int vintTaxPeriod, Boolean vblnPRPAlignedToPP, ref DateTime rdtmStartPRP, ref DateTime rdtmEndPRP)
        {
            // Stays true on the paths that lay dates out from the tax year. Where the stored pay
            // date is read, it takes the query's result, which can be true even when no row
            // matches; in that case both ref dates come back exactly as the caller passed them.
            bool blnRVal = true;
            clsDynamicSQL clsDsPayLGeneric = new clsDynamicSQL();
            string strSqlQuery =  "";
            DataTable dtbRes = new DataTable();

            int intNumber = 0;
            int intDays = 0;
            clsLUPayFrequency clsDsPayLUFrequency = new clsLUPayFrequency();
            int intMonth = 0;
            string strYear1;
            string strYear2;
            int intMonthDates = 0;
            try
            {
                //Weekly, Fort-Nightly, or Four-Weekly Pay 
                if ((venmPayFrequency == Enums.PayFrequency.Weekly) || (venmPayFrequency == Enums.PayFrequency.FortNightly) || (venmPayFrequency == Enums.PayFrequency.FourWeekly))
                {

                    #region Business Logic

                    // Aligned to the pay period: the period ends on the pay date stored for this
                    // week number and starts far enough back to cover the frequency's weeks.
                    if (vblnPRPAlignedToPP)
                    {
                        strSqlQuery = "SELECT dtmPayDate FROM tblCompanyWeek WHERE lngWeekNumber = '" + vintTaxPeriod + "' AND lngFKCompany = '" + vintPKCompany + "'";
                        blnRVal = clsDsPayLGeneric.GetDynamicSQL(ref dtbRes, strSqlQuery);
                        if (dtbRes.Rows.Count > 0)
                        {
                            rdtmEndPRP = dtbRes.Rows[0].Field<DateTime>("dtmPayDate");
                            clsDsPayLUFrequency.GetNumberOfWeeksFromEnum(venmPayFrequency, ref intNumber);
                            // The end day itself counts, hence the minus one, e.g. a count of 2
                            // weeks gives 13, so a pay date on the 19th starts the period on the
                            // 6th.
                            intDays = ((intNumber * 7) - 1);
                            intDays = intDays * -1;
                            rdtmStartPRP = dtbRes.Rows[0].Field<DateTime>("dtmPayDate").AddDays(intDays);
                        }



                    }
                    else
                    {
                        clsDsPayLUFrequency.GetNumberOfWeeksFromEnum(venmPayFrequency, ref intNumber);
                        // The tax period is read as the number of the period's last week from the
                        // tax-year start, e.g. period 4 with 2 weeks gives a start 14 days on (20
                        // Apr) and, below, an end 27 days on (3 May).
                        intDays = (vintTaxPeriod * 7) - (intNumber * 7);
                        // The current tax year's 6 April is built from numbers, so it does not
                        // depend on the current culture.
                        rdtmStartPRP = clsConstTaxYear.dtmTaxYearStart.AddDays(intDays);
                        intDays = (vintTaxPeriod * 7) - 1;
                        rdtmEndPRP = clsConstTaxYear.dtmTaxYearStart.AddDays(intDays);

                    }

                    #endregion
                }
                //Monthly Pay 
                else
                {
                    #region Business Logic&Default
                    // Every frequency other than the three week-based ones comes here, and its
                    // month count sets how many months back the start lies.
                    clsDsPayLUFrequency.GetNumberOfMonthsFromEnum(venmPayFrequency, ref intMonth);

                    if (vblnPRPAlignedToPP)
                    {

                        // Aligned to the pay period: the end is the company's stored pay date for
                        // this month number.
                        strSqlQuery = "SELECT dtmPayDate FROM tblCompanyMonth WHERE lngMonthNumber = '" + vintTaxPeriod + "' AND lngFKCompany = '" + vintPKCompany + "'";
                        blnRVal = clsDsPayLGeneric.GetDynamicSQL(ref dtbRes, strSqlQuery);
                        if (dtbRes.Rows.Count > 0)
                        {
                            rdtmEndPRP = dtbRes.Rows[0].Field<DateTime>("dtmPayDate");
                            intMonthDates = DateTime.DaysInMonth(dtbRes.Rows[0].Field<DateTime>("dtmPayDate").Year, dtbRes.Rows[0].Field<DateTime>("dtmPayDate").Month);
                            // A pay date on the last day of the month gives a start on the 1st of
                            // the first month covered by the frequency's month count, e.g. with one
                            // month 30 Apr gives 1 Apr, and with three months 30 Jun gives 1 Apr.
                            if (intMonthDates == dtbRes.Rows[0].Field<DateTime>("dtmPayDate").Day)
                            {
                                intMonthDates = intMonthDates - 1;
                                intMonth = (intMonth - 1) * -1;
                                rdtmStartPRP = dtbRes.Rows[0].Field<DateTime>("dtmPayDate").AddDays(intMonthDates * -1).AddMonths(intMonth);
                            }
                            else
                            {
                                // A mid-month pay date starts the day after the same date one
                                // month count earlier, e.g. one month back from 25 May gives 25
                                // Apr, so the start is 26 Apr.
                                intMonth = intMonth * -1;
                                rdtmStartPRP = rdtmEndPRP.AddMonths(intMonth).AddDays(1);
                            }
                        }
                    }
                    else
                    {

                        // Tax-year dates are those of the current tax year, whatever the company
                        // or pay date.
                        strYear1 = clsConstTaxYear.dtmTaxYearStart.Year.ToString();
                        strYear2 = clsConstTaxYear.dtmTaxYearStart.AddYears(1).Year.ToString();
                        /*Builds Tax Dates End Date */
                        if (vintTaxPeriod < 9)
                        {
                            // Tax months 1 to 8 map to calendar May to December of the first year,
                            // each ending on the 5th, e.g. period 1 ends 5 May.
                            vintTaxPeriod = vintTaxPeriod + 4;
                            rdtmEndPRP = new DateTime(Convert.ToInt32(strYear1), vintTaxPeriod, 5);
                            // Subtracting the month count gives the start month, e.g. monthly
                            // period 1 gives month 4, so 6 Apr, while a count of 12 at period 1
                            // gives month -7, taken as 6 May of the year before.
                            vintTaxPeriod = vintTaxPeriod - intMonth;
                            // A start month before month 1 falls in the year before.
                            rdtmStartPRP = new DateTime(Convert.ToInt32(strYear1), vintTaxPeriod < 1 ? vintTaxPeriod + 12 : vintTaxPeriod, 6).AddYears(vintTaxPeriod < 1 ? -1 : 0);
                        }
                        else if (vintTaxPeriod == 9)
                        {
                            // Tax month 9 is January, so its end falls on 5 Jan of the second year
                            // while its start stays in the first, e.g. a one-month count gives
                            // month 12, so 6 Dec.
                            rdtmEndPRP = new DateTime(Convert.ToInt32(strYear2), 1, 5);
                            vintTaxPeriod = vintTaxPeriod + 4 - intMonth;
                            rdtmStartPRP = new DateTime(Convert.ToInt32(strYear1), vintTaxPeriod, 6);
                        }
                        else
                        {
                            // A twelve-month count spans the whole tax year, 6 Apr to 5 Apr, for
                            // any period number above 9.
                            if (intMonth == 12)
                            {
                                rdtmStartPRP = new DateTime(Convert.ToInt32(strYear1), 4, 6);
                                rdtmEndPRP = new DateTime(Convert.ToInt32(strYear2), 4, 5);
                            }
                            else
                            {
                                // Tax months 10 to 12 map to February to April of the second year,
                                // e.g. period 10 ends 5 Feb. A start month at or below zero is
                                // taken in the first year, e.g. quarterly period 10 starts 6 Nov.
                                vintTaxPeriod = vintTaxPeriod - 8;
                                rdtmEndPRP = new DateTime(Convert.ToInt32(strYear2), vintTaxPeriod, 5);
                                vintTaxPeriod = vintTaxPeriod - intMonth;
                                rdtmStartPRP = new DateTime(Convert.ToInt32(vintTaxPeriod < 1 ? strYear1 : strYear2), vintTaxPeriod < 1 ? vintTaxPeriod + 12 : vintTaxPeriod, 6);

                            }
                        }
                    }
                    #endregion
                }
            }
            catch (Exception err)
            {

                // Exceptions, including an out-of-range month from one of the DateTime
                // constructors above, are passed on to the caller.
                throw err;
            }

            return blnRVal;
        }

        /// <summary>
        /// Returns true once any "Nest" fund of the company gets a true result from the
        /// employee-link lookup, but only for a pay date strictly after the company's duty start; a
        /// pay date equal to it gives false.
        /// </summary>
        public bool IsActiveNESTScheme(int vlngPKCompany, DateTime vdtmPayDate)
        {
            bool blnRVal = false;
            clsCompany clsDsCompanyAuthorisation = new clsCompany();
            BELNETIX.dstCompany.tblCompanyDataTable dtbCompany = new dstCompany.tblCompanyDataTable();
            BELNETIX.dstCompany.tblCompanyRow dtrCompany;

            clsPensionFund clsDSPensionFund = new clsPensionFund();
            BELNETIX.dstPensionFund.tblPensionFundDataTable dtbPensionFund = new dstPensionFund.tblPensionFundDataTable();

            clsEmployeePensionFund clsDSEmployeePensionFund = new clsEmployeePensionFund();
            BELNETIX.dstEmployeePensionFund.tblEmployeePensionFundDataTable dtbEmployeePensionFund = new dstEmployeePensionFund.tblEmployeePensionFundDataTable();
            try
            {
                //Bus Logic
                if (clsDsCompanyAuthorisation.GetCompanyRow(vlngPKCompany, ref dtbCompany))
                {
                    // A true result from GetCompanyRow is taken to mean the table holds a row, and
                    // the first one is used.
                    dtrCompany = (dstCompany.tblCompanyRow)dtbCompany.Rows[0];
                    if (vdtmPayDate > dtrCompany.dtmDutyStart)
                    {
                        // Only funds whose beneficiary type description matches the literal "Nest"
                        // for this company are considered; a false from this lookup leaves the
                        // result false.
                        if (clsDSPensionFund.GetPensionFundByBeneficiaryTypeDescriptionAndCompany("Nest", vlngPKCompany, ref dtbPensionFund))
                        {
                            // Every fund is checked with no early exit, and each lookup refills
                            // the same employee table; a later false does not reset a true found
                            // earlier.
                            foreach (BELNETIX.dstPensionFund.tblPensionFundRow dtrPensionFund in dtbPensionFund)
                            {
                                if (clsDSEmployeePensionFund.GetRowsByFKPensionFund(dtrPensionFund.lngPKPensionFund, ref dtbEmployeePensionFund))
                                {
                                    blnRVal = true;
                                }
                            }
                        }
                    }
                }
            }
            catch (Exception err)
            {
                throw err;
            }
            return blnRVal;
        }
        /// <summary>
        /// Walks the same path as IsActiveNESTScheme, but the fund that has employee links must
        /// itself have blnUsePensionProviderAPI set, so links on one fund and the flag on another
        /// give false.
        /// </summary>
        public bool IsActiveNESTSchemeAndAPIEnabled(int vlngPKCompany, DateTime vdtmPayDate)
        {
            bool blnRVal = false;
            clsCompany clsDsCompanyAuthorisation = new clsCompany();
            BELNETIX.dstCompany.tblCompanyDataTable dtbCompany = new dstCompany.tblCompanyDataTable();
            BELNETIX.dstCompany.tblCompanyRow dtrCompany;

            clsPensionFund clsDSPensionFund = new clsPensionFund();
            BELNETIX.dstPensionFund.tblPensionFundDataTable dtbPensionFund = new dstPensionFund.tblPensionFundDataTable();

            clsEmployeePensionFund clsDSEmployeePensionFund = new clsEmployeePensionFund();
            BELNETIX.dstEmployeePensionFund.tblEmployeePensionFundDataTable dtbEmployeePensionFund = new dstEmployeePensionFund.tblEmployeePensionFundDataTable();
            try
            {
                //Bus Logic
                if (clsDsCompanyAuthorisation.GetCompanyRow(vlngPKCompany, ref dtbCompany))
                {
                    dtrCompany = (dstCompany.tblCompanyRow)dtbCompany.Rows[0];
                    if (vdtmPayDate > dtrCompany.dtmDutyStart)
                    {
                        if (clsDSPensionFund.GetPensionFundByBeneficiaryTypeDescriptionAndCompany("Nest", vlngPKCompany, ref dtbPensionFund))
                        {
                            foreach (BELNETIX.dstPensionFund.tblPensionFundRow dtrPensionFund in dtbPensionFund)
                            {
                                if (clsDSEmployeePensionFund.GetRowsByFKPensionFund(dtrPensionFund.lngPKPensionFund, ref dtbEmployeePensionFund))
                                {
                                    if (dtrPensionFund.blnUsePensionProviderAPI)
                                    {
                                        blnRVal = true;
                                    }
                                }
                            }
                        }
                    }
                }
            }
            catch (Exception err)
            {
                throw err;
            }
            return blnRVal;
        }
    }
}
