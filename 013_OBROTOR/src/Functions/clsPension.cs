/*
 * Works out the start and end dates of a pay reference period for a company's tax period, and
 * checks whether a company has a fund under the "Nest" description that is live on a pay date.
 * ReturnPayReferencePeriod splits by pay frequency. Week-based frequencies count days back from a
 * pay date or forward from the tax year start. Other frequencies count months from a pay date, or
 * map the period onto the 5th and 6th of months in the two calendar years the tax year spans.
 * Aligned periods read the pay date from the company's week or month table by dynamic SQL.
 * IsActiveNESTScheme chains company, pension fund and employee pension fund lookups.
 */
using System; 
using System.Data; 
using System.Data.SqlClient; 
using DraleRix; 
using DraleRix.Global; 
using DraleRix.Payroll; 
using QUAVOLIX; 
using QUAVOLIX.Datasets.Standard; 
using QUAVOLIX.Datasets.Standard.dstViews; 

namespace OBROTOR.Functions
{
    public class clsPension
    {
        /// <summary>
        /// The dates come back through the two ref parameters. On the aligned paths the bool is the
        /// SQL call's result, and on the computed paths it stays true. If the aligned lookup finds
        /// no row, both ref dates keep what the caller passed in. An exception is rethrown, so the
        /// caller gets the exception rather than false.
        /// </summary>
        public bool ReturnPayReferencePeriod(int vintPKCompany, Enums.PayFrequency venmPayFrequency, int vintTaxPeriod, bool vblnPRPAlignedToPP, ref DateTime rdtmStartPRP, ref DateTime rdtmEndPRP)
        {
            bool blnReturn = true;
            clsDynamicSQL objDynamicSQL = new clsDynamicSQL();
            string strDynamicSQL = "";
            System.Data.DataTable dt = new System.Data.DataTable();
            Int32 intNumberOfWeeks = 0;
            Int32 intReferenceDays;
            clsLUPayFrequency objclsLUPayFrequency = new clsLUPayFrequency();
            Int32 intNumberOfMonths = 0;
            string strPRPYearFirst;
            string strPRPYearSecond;
            Int32 intDaysInMonth = 0;

            try
            {
                // Week-based frequencies are handled here; every other frequency goes to the
                // month-based branch below.
                if (venmPayFrequency == Enums.PayFrequency.Weekly || venmPayFrequency == Enums.PayFrequency.Fortnightly || venmPayFrequency == Enums.PayFrequency.FourWPM)
                {
                    if (vblnPRPAlignedToPP)
                    {                       
                        // Only the first returned row is used, and its pay date becomes the period
                        // end.
                        strDynamicSQL = "SELECT dtmPayDate FROM tblCompanyWeek WHERE lngWeekNumber = '" + vintTaxPeriod + "' AND lngFKCompany = '" + vintPKCompany + "'";
                        blnReturn = objDynamicSQL.GetDynamicSQL(ref dt, strDynamicSQL);

                        if (dt.Rows.Count > 0)
                        {
                            rdtmEndPRP = dt.Rows[0].Field<DateTime>("dtmPayDate");
                            objclsLUPayFrequency.GetNumberOfWeeksFromEnum(venmPayFrequency, ref intNumberOfWeeks);
                            // The span is the frequency's weeks less one day, counted back from
                            // the pay date so both ends are inclusive. If the lookup gives 2
                            // weeks, the offset is -(14-1) = -13.
                            intReferenceDays = ((intNumberOfWeeks * 7) - 1);
                            intReferenceDays *= -1;
                            rdtmStartPRP = dt.Rows[0].Field<DateTime>("dtmPayDate").AddDays(intReferenceDays);
                        }                         
                    }
                    else
                    {                   
                        objclsLUPayFrequency.GetNumberOfWeeksFromEnum(venmPayFrequency, ref intNumberOfWeeks);
                        // Period P ends P*7-1 days after the tax year start and begins W*7 days
                        // before that. With P = 3 and W = 1 the start is the tax year start + 14
                        // days and the end is + 20 days, a seven-day period.
                        intReferenceDays = ((vintTaxPeriod * 7) - (intNumberOfWeeks * 7));
                        rdtmStartPRP = clsConstTaxYear.dtmTaxYearStart.AddDays(intReferenceDays);

                        intReferenceDays = ((vintTaxPeriod * 7) - 1);
                        rdtmEndPRP = clsConstTaxYear.dtmTaxYearStart.AddDays(intReferenceDays);
                    }
                }
                else
                {
                    // The month count is read before the aligned test because both month branches
                    // need it.
                    objclsLUPayFrequency.GetNumberOfMonthsFromEnum(venmPayFrequency, ref intNumberOfMonths);
                    if (vblnPRPAlignedToPP)
                    {                        
                        strDynamicSQL = "SELECT dtmPayDate FROM tblCompanyMonth WHERE lngMonthNumber = '" + vintTaxPeriod + "' AND lngFKCompany = '" + vintPKCompany + "'";
                        blnReturn = objDynamicSQL.GetDynamicSQL(ref dt, strDynamicSQL);
                        if (dt.Rows.Count > 0)
                        {
                            rdtmEndPRP = dt.Rows[0].Field<DateTime>("dtmPayDate");
                            intDaysInMonth = DateTime.DaysInMonth(dt.Rows[0].Field<DateTime>("dtmPayDate").Year, dt.Rows[0].Field<DateTime>("dtmPayDate").Month);
                            // When the pay date falls on the month's last day, the period is the
                            // whole calendar months of the frequency, ending with that month. For
                            // a 30-day month the offset is -(30-1) = -29, which gives the 1st.
                            if (intDaysInMonth == dt.Rows[0].Field<DateTime>("dtmPayDate").Day)
                            {
                                intDaysInMonth--;
                                intDaysInMonth *= -1;
                                rdtmStartPRP = dt.Rows[0].Field<DateTime>("dtmPayDate").AddDays(intDaysInMonth).AddMonths(1 - intNumberOfMonths);
                            }
                            else
                            {
                                // When the pay date is not at month end, the code goes back N
                                // months and adds a day. A pay date of 15 June with N = 1 gives 16
                                // May to 15 June.
                                intNumberOfMonths *= -1;
                                rdtmStartPRP = rdtmEndPRP.AddMonths(intNumberOfMonths).AddDays(1);
                            }
                        }
                    }
                    else
                    {
                        // These are the two calendar years of the tax year, parsed from the string
                        // form strTaxYearStart rather than from dtmTaxYearStart.
                        strPRPYearFirst = Convert.ToDateTime(clsConstTaxYear.strTaxYearStart).Year.ToString();
                        strPRPYearSecond = Convert.ToDateTime(clsConstTaxYear.strTaxYearStart).AddYears(1).Year.ToString();
                        // Periods 1 to 8 end on the 5th of month P+4 in the first year. Period 1
                        // ends on the 5th of month 5, and with N = 1 it starts on the 6th of month
                        // 4.
                        if (vintTaxPeriod < 9)
                        {
                            vintTaxPeriod = (vintTaxPeriod + 4);
                            rdtmEndPRP = new DateTime(System.Convert.ToInt32(strPRPYearFirst), vintTaxPeriod, 5);

                            vintTaxPeriod = (vintTaxPeriod - intNumberOfMonths);
                            // A start month before month 1 falls in the year before.
                            rdtmStartPRP = new DateTime(System.Convert.ToInt32(strPRPYearFirst), vintTaxPeriod < 1 ? vintTaxPeriod + 12 : vintTaxPeriod, 6).AddYears(vintTaxPeriod < 1 ? -1 : 0);
                        }
                        else if (vintTaxPeriod == 9)
                        {
                            // Period 9 ends on the 5th of month 1 in the second year. Its start
                            // month is 13 - N in the first year, so month 12 for N = 1.
                            rdtmEndPRP = new DateTime(System.Convert.ToInt32(strPRPYearSecond), 1, 5);

                            vintTaxPeriod = (vintTaxPeriod + 4 - intNumberOfMonths);
                            rdtmStartPRP = new DateTime(System.Convert.ToInt32(strPRPYearFirst), vintTaxPeriod, 6);
                        }
                        else if (intNumberOfMonths == 12)
                        {
                            // A twelve-month frequency from period 10 onward always spans the 6th
                            // of month 4 in the first year to the 5th of month 4 in the second
                            // year.
                            rdtmStartPRP = new DateTime(System.Convert.ToInt32(strPRPYearFirst), 4, 6);
                            rdtmEndPRP = new DateTime(System.Convert.ToInt32(strPRPYearSecond), 4, 5);
                        }
                        else
                        {
                            // Periods 10 and later map to months 2 and onward of the second year;
                            // period 10 gives month 2. The start month, less N, is taken in the
                            // second year, or in the first year when it falls before month 1.
                            vintTaxPeriod = (vintTaxPeriod - 8);
                            rdtmEndPRP = new DateTime(System.Convert.ToInt32(strPRPYearSecond), vintTaxPeriod, 5);

                            vintTaxPeriod = (vintTaxPeriod - intNumberOfMonths);
                            rdtmStartPRP = new DateTime(System.Convert.ToInt32(vintTaxPeriod < 1 ? strPRPYearFirst : strPRPYearSecond), vintTaxPeriod < 1 ? vintTaxPeriod + 12 : vintTaxPeriod, 6);
                        }
                    }
                }
            }
            catch (Exception Ex) { blnReturn = false; throw Ex; }

            return blnReturn;
        }
        /// <summary>
        /// Returns true only when four things hold: the company row is found, the pay date is
        /// strictly after dtmDutyStart, the "Nest" fund lookup succeeds, and the employee pension
        /// fund lookup succeeds for at least one of those funds. A pay date equal to dtmDutyStart
        /// gives false.
        /// </summary>
        public bool IsActiveNESTScheme(int vlngPKCompany, DateTime vdtmPayDate)
        {
            bool blnReturn = false;
            clsCompany objCompany = new clsCompany();
            dstCompany.tblCompanyDataTable tblCompany = new dstCompany.tblCompanyDataTable();
            dstCompany.tblCompanyRow drCompany;
            clsPensionFund objPensionFund = new clsPensionFund();
            dstPensionFund.tblPensionFundDataTable tblPensionFund = new dstPensionFund.tblPensionFundDataTable();
            clsEmployeePensionFund objEmployeePensionFund = new clsEmployeePensionFund();
            dstEmployeePensionFund.tblEmployeePensionFundDataTable tblEmployeePensionFund = new dstEmployeePensionFund.tblEmployeePensionFundDataTable();

            try
            {
                if (objCompany.GetCompanyRow(vlngPKCompany, ref tblCompany))
                {
                    // Only the first row of the company table is read.
                    drCompany = (dstCompany.tblCompanyRow)tblCompany.Rows[0];
                    if (vdtmPayDate > drCompany.dtmDutyStart)
                    {
                        if (objPensionFund.GetPensionFundByBeneficiaryTypeDescriptionAndCompany("Nest", vlngPKCompany, ref tblPensionFund))
                        {
                            // The loop does not stop at a match and reuses one employee table for
                            // every fund. Once blnReturn is true it is never reset.
                            foreach (dstPensionFund.tblPensionFundRow drPensionFund in tblPensionFund)
                            {
                                if (objEmployeePensionFund.GetRowsByFKPensionFund(drPensionFund.lngPKPensionFund, ref tblEmployeePensionFund))
                                {
                                    blnReturn = true;
                                }
                            }
                        }
                    }
                }
            }
            catch (Exception Ex)
            {
                // A false result comes only from a failed condition, never from an error.
                throw Ex;
            }

            return blnReturn;
        }
    }
}
