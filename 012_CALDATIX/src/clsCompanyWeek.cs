/*
 * Business-layer wrapper over clsDALCompanyWeek for a per-company table of numbered weeks, each
 * with a pay date, a start date and an end date. Most methods create a fresh DAL object per call,
 * forward to it and rethrow any exception, returning the DAL's flag. Inserts and updates first run
 * clsCompanyWeekValidate. Overloads taking a SqlConnection and SqlTransaction pass them on so the
 * write joins the caller's transaction. GenerateTaxWeeks builds 53 weeks in memory, and the
 * payslip-date methods read week rows back to map a date or pay period to a pay date.
 */
using System;
using System.Linq;
using System.Data;
using System.Data.SqlClient;
using System.Collections.Generic;
using System.Globalization;
using BELNETIX;
using DraleRix.Payroll;
using DraleRix.Payroll.EnumConversion;
using DraleRix.Payroll.Enums;
using DraleRix.Generic;

namespace CALDATIX
{
    public class clsCompanyWeek
    {

        /// <summary>
        /// Cache of every company-week row, filled on the first GetPayslipDateFromDateWithinPeriod
        /// call and reused by later calls on the same instance, so rows saved afterwards are not
        /// seen. A failed load still leaves the table non-null, so the load is not retried.
        /// </summary>
        private dstCompanyWeek.tblCompanyWeekDataTable dtCompanyWeek;

        /// <summary>
        /// Fills rdtCompanyWeek with the row whose key is vintPK, via the DAL's SelectRow; the
        /// returned flag is the DAL's own.
        /// </summary>
        public bool GetCompanyWeekRow(int vintPK, ref dstCompanyWeek.tblCompanyWeekDataTable rdtCompanyWeek)
        {
            bool booReturn = true;
            BELNETIX.clsDALCompanyWeek objDALCompanyWeek = new BELNETIX.clsDALCompanyWeek();
            try
            {
                //call to DAL to retrieve the requested data
                booReturn = objDALCompanyWeek.SelectRow(vintPK, ref rdtCompanyWeek);
            }
            catch (SqlException ex)
            {
                booReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                booReturn = false;
                throw ex;
            }

            return booReturn;

        }

        /// <summary>
        /// Loads rows through SelectRows with no company filter; GetPayslipDateFromDateWithinPeriod
        /// uses this to fill its cache and then filters by company in memory.
        /// </summary>
        public bool GetCompanyWeekRows(ref dstCompanyWeek.tblCompanyWeekDataTable rdtCompanyWeek)
        {
            bool booReturn = true;
            BELNETIX.clsDALCompanyWeek objDALCompanyWeek = new BELNETIX.clsDALCompanyWeek();
            try
            {
                //call to DAL to retrieve the requested data
                booReturn = objDALCompanyWeek.SelectRows(ref rdtCompanyWeek);
            }
            catch (SqlException ex)
            {
                booReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                booReturn = false;
                throw ex;
            }

            return booReturn;

        }

        /// <summary>
        /// Deletes one row by key with no validation step; the result is whatever DeleteRow
        /// reports.
        /// </summary>
        public bool DeleteCompanyWeekRow(int vintPK)
        {
            bool booReturn = true;
            BELNETIX.clsDALCompanyWeek objDALCompanyWeek = new BELNETIX.clsDALCompanyWeek();
            try
            {
                booReturn = objDALCompanyWeek.DeleteRow(vintPK);
            }
            catch (SqlException ex)
            {
                booReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                booReturn = false;
                throw ex;
            }

            return booReturn;
        }

        /// <summary>
        /// Forwards to the DAL's DeleteRows, which is given no key or company filter.
        /// </summary>
        public bool DeleteCompanyWeekRows()
        {
            bool booReturn = true;
            BELNETIX.clsDALCompanyWeek objDALCompanyWeek = new BELNETIX.clsDALCompanyWeek();
            try
            {
                booReturn = objDALCompanyWeek.DeleteRows();
            }
            catch (SqlException ex)
            {
                booReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                booReturn = false;
                throw ex;
            }

            return booReturn;
        }

        /// <summary>
        /// Runs ValidateCompanyWeek first. On false the DAL is not called, false is returned and
        /// rintPKRowJustInserted keeps its incoming value; on true it is passed by ref so the DAL
        /// can hand back the new key.
        /// </summary>
        public bool InsertRow(dstCompanyWeek.tblCompanyWeekRow vdrCompanyWeek, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool booReturn = true;
            BELNETIX.clsDALCompanyWeek objDALCompanyWeek = new BELNETIX.clsDALCompanyWeek();
            CALDATIX.clsCompanyWeekValidate objCompanyWeekValidate = new CALDATIX.clsCompanyWeekValidate();
            try
            {
                if (objCompanyWeekValidate.ValidateCompanyWeek(vdrCompanyWeek, ref rlsBLLMessage))
                {
                    booReturn = objDALCompanyWeek.InsertRow(vdrCompanyWeek, ref rintPKRowJustInserted);
                }
                else
                {
                    // rlsBLLMessage is passed by ref, so whatever the validator added reaches the
                    // caller alongside the false result.
                    booReturn = false;
                }
            }
            catch (SqlException ex)
            {
                booReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                booReturn = false;
                throw ex;
            }

            return booReturn;
        }

        /// <summary>
        /// Same as the other InsertRow, but the caller's connection and transaction go to the DAL
        /// so the insert takes part in that transaction; this method neither commits nor rolls
        /// back.
        /// </summary>
        public bool InsertRow(dstCompanyWeek.tblCompanyWeekRow vdrCompanyWeek, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool booReturn = true;
            BELNETIX.clsDALCompanyWeek objDALCompanyWeek = new BELNETIX.clsDALCompanyWeek();
            CALDATIX.clsCompanyWeekValidate objCompanyWeekValidate = new CALDATIX.clsCompanyWeekValidate();
            try
            {
                if (objCompanyWeekValidate.ValidateCompanyWeek(vdrCompanyWeek, ref rlsBLLMessage))
                {
                    booReturn = objDALCompanyWeek.InsertRow(vdrCompanyWeek, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    booReturn = false;
                }
            }
            catch (SqlException ex)
            {
                booReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                booReturn = false;
                throw ex;
            }

            return booReturn;
        }

        /// <summary>
        /// Validates, then updates. A failed validation returns false without touching the
        /// database, leaving rlsBLLMessage as the validator left it.
        /// </summary>
        public bool UpdateRow(dstCompanyWeek.tblCompanyWeekRow vdrCompanyWeek, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool booReturn = true;
            BELNETIX.clsDALCompanyWeek objDALCompanyWeek = new BELNETIX.clsDALCompanyWeek();
            CALDATIX.clsCompanyWeekValidate objCompanyWeekValidate = new CALDATIX.clsCompanyWeekValidate();
            try
            {
                if (objCompanyWeekValidate.ValidateCompanyWeek(vdrCompanyWeek, ref rlsBLLMessage))
                {
                    booReturn = objDALCompanyWeek.UpdateRow(vdrCompanyWeek);
                }
                else
                {
                    booReturn = false;
                }
            }
            catch (SqlException ex)
            {
                booReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                booReturn = false;
                throw ex;
            }

            return booReturn;
        }

        /// <summary>
        /// Transactional form of UpdateRow; the caller's connection and transaction are passed
        /// through, and this method neither commits nor rolls back.
        /// </summary>
        public bool UpdateRow(dstCompanyWeek.tblCompanyWeekRow vdrCompanyWeek, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool booReturn = true;
            BELNETIX.clsDALCompanyWeek objDALCompanyWeek = new BELNETIX.clsDALCompanyWeek();
            CALDATIX.clsCompanyWeekValidate objCompanyWeekValidate = new CALDATIX.clsCompanyWeekValidate();
            try
            {
                if (objCompanyWeekValidate.ValidateCompanyWeek(vdrCompanyWeek, ref rlsBLLMessage))
                {
                    booReturn = objDALCompanyWeek.UpdateRow(vdrCompanyWeek, ref rcnn, ref rtrn);
                }
                else
                {
                    booReturn = false;
                }
            }
            catch (SqlException ex)
            {
                booReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                booReturn = false;
                throw ex;
            }

            return booReturn;
        }

        /// <summary>
        /// Chooses update or insert from the key: lngPKCompanyWeek above zero updates that row,
        /// while zero or below inserts a new one. For example, a freshly created row with key 0 is
        /// inserted. Unlike InsertRow and UpdateRow, no validation runs here and rlsBLLMessage is
        /// not read.
        /// </summary>
        public bool SaveRow(dstCompanyWeek.tblCompanyWeekRow vdrCompanyWeek, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool booReturn = true;

            BELNETIX.clsDALCompanyWeek objDALCompanyWeek = new BELNETIX.clsDALCompanyWeek();
            try
            {
                if (vdrCompanyWeek.lngPKCompanyWeek > 0)
                {
                    booReturn = objDALCompanyWeek.UpdateRow(vdrCompanyWeek);
                }
                else
                {
                    booReturn = objDALCompanyWeek.InsertRow(vdrCompanyWeek, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException ex)
            {
                booReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                booReturn = false;
                throw ex;
            }

            return booReturn;
        }

        /// <summary>
        /// Transactional form of SaveRow with the same key test; rintPKRowJustInserted is only
        /// handed to the DAL on the insert path.
        /// </summary>
        public bool SaveRow(dstCompanyWeek.tblCompanyWeekRow vdrCompanyWeek, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool booReturn = true;

            BELNETIX.clsDALCompanyWeek objDALCompanyWeek = new BELNETIX.clsDALCompanyWeek();
            try
            {
                if (vdrCompanyWeek.lngPKCompanyWeek > 0)
                {
                    booReturn = objDALCompanyWeek.UpdateRow(vdrCompanyWeek, ref rcnn, ref rtrn);
                }
                else
                {
                    booReturn = objDALCompanyWeek.InsertRow(vdrCompanyWeek, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException ex)
            {
                booReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                booReturn = false;
                throw ex;
            }

            return booReturn;
        }

        /// <summary>
        /// Fills rdtCompanyWeek with one company's rows via SelectByFKCompany.
        /// </summary>
        public bool GetRowsByFKCompany(int vintFK, ref dstCompanyWeek.tblCompanyWeekDataTable rdtCompanyWeek)
        {
            bool booReturn = true;
            BELNETIX.clsDALCompanyWeek objDALCompanyWeek = new BELNETIX.clsDALCompanyWeek();
            try
            {
                //call to DAL to retrieve the requested data
                booReturn = objDALCompanyWeek.SelectByFKCompany(vintFK, ref rdtCompanyWeek);
            }
            catch (SqlException ex)
            {
                booReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                booReturn = false;
                throw ex;
            }

            return booReturn;

        }

        /// <summary>
        /// Deletes one company's rows through DeleteByFKCompany.
        /// </summary>
        public bool DeleteRowsByFKCompany(int vintFK)
        {
            bool booReturn = true;
            BELNETIX.clsDALCompanyWeek objDALCompanyWeek = new BELNETIX.clsDALCompanyWeek();
            try
            {
                booReturn = objDALCompanyWeek.DeleteByFKCompany(vintFK);
            }
            catch (SqlException ex)
            {
                booReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                booReturn = false;
                throw ex;
            }

            return booReturn;
        }
        /// <summary>
        /// Builds weeks 1 to 53 for one company in rdtCompanyWeek; nothing is written to the
        /// database. Week n's pay date and end date are week 1's plus (n - 1) × 7 days, so week 3
        /// is 14 days on and week 53 is 364 days on. The start date is always six days before the
        /// end date, giving a seven-day span that includes both ends.
        /// </summary>
        public bool GenerateTaxWeeks(DateTime vdtmPayslipDateForWeek1, DateTime vdtmPayPeriodEndDateForWeek1, ref dstCompanyWeek.tblCompanyWeekDataTable rdtCompanyWeek, int vintFKCompany)
        {
            bool booReturn = true;

            try
            {
                // Clearing first means a repeated call replaces the rows rather than appending a
                // second set.
                rdtCompanyWeek.Clear();
                dstCompanyWeek.tblCompanyWeekRow dr = (dstCompanyWeek.tblCompanyWeekRow)rdtCompanyWeek.NewRow();
                dr.lngFKCompany = vintFKCompany;
                dr.lngWeekNumber = 1;
                dr.dtmPayDate = vdtmPayslipDateForWeek1;
                dr.dtmWeekEndDate = vdtmPayPeriodEndDateForWeek1;
                // Week 1 takes its dates straight from the arguments; the pay date and end date
                // are independent, so any gap between them carries unchanged into every later
                // week.
                dr.dtmWeekStartDate = dr.dtmWeekEndDate.AddDays(-6);
                rdtCompanyWeek.Rows.Add(dr);
                DateTime dtmPayDate, dtmMaximum;
                string strDay, strDateString;
                // Each week is computed from the week-1 arguments rather than from the previous
                // row.
                for (int intCount = 2; intCount <= 53; intCount++)
                {
                    dr = (dstCompanyWeek.tblCompanyWeekRow)rdtCompanyWeek.NewRow();
                    dr.lngFKCompany = vintFKCompany;
                    dr.lngWeekNumber = intCount;
                    dtmPayDate = vdtmPayslipDateForWeek1;
                    dtmPayDate = dtmPayDate.AddDays((intCount - 1) * 7);
                    dr.dtmPayDate = dtmPayDate;
                    dtmPayDate = vdtmPayPeriodEndDateForWeek1;
                    dtmPayDate = dtmPayDate.AddDays((intCount - 1) * 7);
                    dr.dtmWeekEndDate = dtmPayDate;
                    dtmPayDate = dr.dtmWeekEndDate;
                    dtmPayDate = dtmPayDate.AddDays(-6);
                    dr.dtmWeekStartDate = dtmPayDate;
                    // The cap is "05/04/" plus the year taken from the last four characters of the
                    // week-53 pay date. It is parsed as dd/MM/yyyy whatever the current culture.
                    if (intCount == 53)
                    {
                        strDay = dr.dtmPayDate.ToString("dd/MM/yyyy");
                        strDay = strDay.Substring(strDay.Length - 4);
                        strDateString = "05/04/" + strDay;
                        dtmMaximum = DateTime.ParseExact(strDateString, "dd/MM/yyyy", CultureInfo.InvariantCulture);
                        // Only week 53's pay date is clamped. If it falls after the cap, it is set
                        // to the cap; if it falls on or before the cap, it is kept. Week 53's
                        // start and end dates are never adjusted.
                        if (dr.dtmPayDate > dtmMaximum)
                        {
                            dr.dtmPayDate = dtmMaximum;
                        }
                    }
                    rdtCompanyWeek.Rows.Add(dr);
                }
            }
            catch (SqlException)
            {
                booReturn = false;
                throw;
            }
            catch (Exception)
            {
                booReturn = false;
                throw;
            }

            finally
            {

            }

            return booReturn;
        }
        /// <summary>
        /// Maps a date to the pay date of the company week that contains it. A date on or after one
        /// year past clsConstTaxYear.dtmTaxYearStart skips the table and returns the date plus
        /// seven days; for example, a date at 10:30 gives the same time one week later. Otherwise
        /// the tax week from clsDate is looked up in the cached table for vintPKCompany.
        /// </summary>
        public bool GetPayslipDateFromDateWithinPeriod(DateTime dtmDateInPeriod, ref DateTime dtmPayslipDate, int vintPKLUTaxYear, int vintPKCompany)
        {
            bool booReturn = true;
            // The load runs on a separate clsCompanyWeek instance, but its results are written
            // into this instance's cache field.
            clsCompanyWeek objCompanyWeek = new clsCompanyWeek();
            clsDate objDate = new clsDate();
            int intTaxWeek = 0;
            try
            {
                if (dtCompanyWeek == null)
                {
                    dtCompanyWeek = new dstCompanyWeek.tblCompanyWeekDataTable();
                    booReturn = objCompanyWeek.GetCompanyWeekRows(ref dtCompanyWeek);
                }
                // The cut-off test runs even when the cache load failed, so a late date still gets
                // its result while false is returned.
                if (dtmDateInPeriod >= clsConstTaxYear.dtmTaxYearStart.AddYears(1))
                {
                    dtmPayslipDate = dtmDateInPeriod.AddDays(7);
                }
                else
                {
                    // If the cache load reported failure, the lookup is skipped and dtmPayslipDate
                    // keeps its incoming value.
                    if (booReturn)
                    {
                        intTaxWeek = objDate.GetTaxWeekNumberFromDate(dtmDateInPeriod);
                        // If no row matches both week and company, dtmPayslipDate is left as
                        // passed in and false is returned.
                        dstCompanyWeek.tblCompanyWeekRow drFound = dtCompanyWeek.AsEnumerable().FirstOrDefault(d => d.lngWeekNumber == intTaxWeek && d.lngFKCompany == vintPKCompany);
                        if (drFound == null)
                        {
                            booReturn = false;
                            return booReturn;
                        }
                        dtmPayslipDate = drFound.dtmPayDate;
                        // The input's hour and minute are added to the stored pay date, so a
                        // midnight pay date picks up the input's time of day; the input's seconds
                        // are not carried over.
                        dtmPayslipDate = dtmPayslipDate.AddHours(dtmDateInPeriod.Hour);
                        dtmPayslipDate = dtmPayslipDate.AddMinutes(dtmDateInPeriod.Minute);
                    }
                }
            }
            catch (SqlException)
            {
                booReturn = false;
                throw;
            }
            catch (Exception)
            {
                booReturn = false;
                throw;
            }

            finally
            {

            }

            return booReturn;


        }

        /// <summary>
        /// Fills rdtCompanyWeek with the row for one company and week number;
        /// GetPayslipDateForPreviousWeekFromPayPeriod relies on this lookup.
        /// </summary>
        public bool GetCompanyWeekByCompanyWeekNumber(ref dstCompanyWeek.tblCompanyWeekDataTable rdtCompanyWeek, int vlngFKCompany, int vlngWeekNumber)
        {
            bool booReturn = true;
            BELNETIX.clsDALCompanyWeek objDALCompanyWeek = new BELNETIX.clsDALCompanyWeek();
            try
            {
                booReturn = objDALCompanyWeek.SelectCompanyWeekByCompanyWeekNumber(vlngFKCompany, vlngWeekNumber, ref rdtCompanyWeek);
            }
            catch (SqlException)
            {
                booReturn = false;
                throw;
            }
            catch (Exception)
            {
                booReturn = false;
                throw;
            }
            return booReturn;
        }

        /// <summary>
        /// Returns the pay date of the week before vintPayPeriod. Monthly frequency returns false
        /// at once, with rdtmPayslipDate unchanged. For periods above 1, the period is used
        /// directly as a week number whatever the frequency; for example, period 5 gives week 4's
        /// pay date. Any failed lookup returns false.
        /// </summary>
        public bool GetPayslipDateForPreviousWeekFromPayPeriod(int vlngPKCompany, int vintPayPeriod, PayFrequency venmPayFrequency, ref DateTime rdtmPayslipDate)
        {
            bool booReturn = true;
            try
            {
                int iPayPeriod,
                    iPayFrequency = 0;
                clsCompanyWeek objCompanyWeek = new clsCompanyWeek();
                dstCompanyWeek.tblCompanyWeekDataTable dtCompanyWeek = new dstCompanyWeek.tblCompanyWeekDataTable();
                dstCompanyWeek.tblCompanyWeekRow drCompanyWeek;
                clsEnumConversion objconversion = new clsEnumConversion();

                // iPayPeriod is only read on the path for periods above 1.
                iPayPeriod = vintPayPeriod - 1;

                if (venmPayFrequency == PayFrequency.Monthly)
                {
                    booReturn = false;
                    return booReturn;
                }
                // Period 1 has no previous week in the table. Instead, week 1's pay date is moved
                // back by the frequency's increment, counted in weeks.
                if (vintPayPeriod == 1)
                {
                    // If the frequency has no increment, false is returned and rdtmPayslipDate is
                    // not set.
                    if (objconversion.GetIncrementFromPayFrequencyEnum(venmPayFrequency, ref iPayFrequency))
                    {
                        if (objCompanyWeek.GetCompanyWeekByCompanyWeekNumber(ref dtCompanyWeek, vlngPKCompany, vintPayPeriod) == true)
                        {
                            // Only the first returned row is read. The DAL's true result is taken
                            // to mean at least one row came back, since Rows[0] on an empty table
                            // throws.
                            drCompanyWeek = (dstCompanyWeek.tblCompanyWeekRow)dtCompanyWeek.Rows[0];
                            rdtmPayslipDate = drCompanyWeek.dtmPayDate;
                            // The increment is negated so that AddDays goes back. An increment
                            // of 1 gives seven days before week 1.
                            iPayFrequency = iPayFrequency * -1;
                            rdtmPayslipDate = rdtmPayslipDate.AddDays(iPayFrequency * 7);
                        }
                        else
                        {
                            booReturn = false;
                            return booReturn;
                        }
                    }
                    else
                    {
                        booReturn = false;
                        return booReturn;
                    }
                }
                else
                {
                    // Reads the previous week's row for the company; rdtmPayslipDate changes only
                    // if the DAL reports success.
                    if (objCompanyWeek.GetCompanyWeekByCompanyWeekNumber(ref dtCompanyWeek, vlngPKCompany, iPayPeriod) == true)
                    {
                        drCompanyWeek = (dstCompanyWeek.tblCompanyWeekRow)dtCompanyWeek.Rows[0];
                        rdtmPayslipDate = drCompanyWeek.dtmPayDate;
                    }
                    else
                    {
                        booReturn = false;
                        return booReturn;
                    }
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return booReturn;
        }

        /// <summary>
        /// Forwards to SelectNextByFKCompanyAndDate; which row counts as next for vdtmDate is
        /// decided there.
        /// </summary>
        public bool GetNextCompanyWeekRowByDate(int vintFKCompany, DateTime vdtmDate, ref dstCompanyWeek.tblCompanyWeekDataTable rdtCompanyWeek)
        {
            bool booReturn = true;
            BELNETIX.clsDALCompanyWeek objDALCompanyWeek = new BELNETIX.clsDALCompanyWeek();
            try
            {
                booReturn = objDALCompanyWeek.SelectNextByFKCompanyAndDate(vintFKCompany, vdtmDate, ref rdtCompanyWeek);
            }
            catch (SqlException ex)
            {
                booReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                booReturn = false;
                throw ex;
            }

            return booReturn;

        }

        /// <summary>
        /// Forwards to SelectLastByFKCompanyAndDate; which row counts as last for vdtmDate is
        /// decided there.
        /// </summary>
        public bool GetLastCompanyWeekRowByDate(int vintFKCompany, DateTime vdtmDate, ref dstCompanyWeek.tblCompanyWeekDataTable rdtCompanyWeek)
        {
            bool booReturn = true;
            BELNETIX.clsDALCompanyWeek objDALCompanyWeek = new BELNETIX.clsDALCompanyWeek();
            try
            {
                booReturn = objDALCompanyWeek.SelectLastByFKCompanyAndDate(vintFKCompany, vdtmDate, ref rdtCompanyWeek);
            }
            catch (SqlException ex)
            {
                booReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                booReturn = false;
                throw ex;
            }

            return booReturn;
        }
    }
}
