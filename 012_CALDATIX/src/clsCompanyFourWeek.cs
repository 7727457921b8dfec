/*
 * Builds and looks up a company's four-weekly pay calendar, held in the typed tblCompanyFourWeek
 * table. GenerateTaxFourWeeks fills a caller's table in memory with fourteen rows, one for each
 * fourth tax week, starting from the week 4 pay date and period end date.
 * GetPayslipDateFromDateWithinPeriod maps any date to the pay date of the four-week period that
 * contains it, using a per-instance cache of all stored rows. The remaining methods pass through
 * to clsDALCompanyFourWeek to select, delete, insert, update or save rows. Insert and update
 * validate first, and their overloads can share the caller's connection and transaction.
 */
using System;
using System.Linq;
using System.Globalization;
using BELNETIX;

namespace CALDATIX
{
    public class clsCompanyFourWeek
    {
        /// <summary>
        /// Cache of every stored four-week row for all companies. The first
        /// GetPayslipDateFromDateWithinPeriod call on this instance fills it, and later calls reuse
        /// it whatever the company; no other method reads or resets it.
        /// </summary>
        private BELNETIX.dstCompanyFourWeek.tblCompanyFourWeekDataTable dtCompanyFourWeek = null;

        /// <summary>
        /// Writes nothing to the database: it only adds rows to rdtCompanyFourWeek, and those rows
        /// carry no primary key. Each row's dates are the week 4 dates moved forward by whole
        /// multiples of 28 days.
        /// </summary>
        public bool GenerateTaxFourWeeks(DateTime vdtmPayslipDateForWeek4, DateTime vdtmPayPeriodEndDateForWeek4, ref BELNETIX.dstCompanyFourWeek.tblCompanyFourWeekDataTable rdtCompanyFourWeek, int vintFKCompany)
        {
            bool blnRtn = true;

            try
            {
                // Clearing first means the table holds only the fourteen generated rows, even when
                // the caller passes one that is already filled.
                rdtCompanyFourWeek.Clear();

                BELNETIX.dstCompanyFourWeek.tblCompanyFourWeekRow drCompanyFourWeek = (BELNETIX.dstCompanyFourWeek.tblCompanyFourWeekRow)rdtCompanyFourWeek.NewRow();
                drCompanyFourWeek.lngFKCompany = vintFKCompany;
                drCompanyFourWeek.lngWeekNumber = 4;
                drCompanyFourWeek.dtmPayDate = vdtmPayslipDateForWeek4;
                drCompanyFourWeek.dtmWeekEndDate = vdtmPayPeriodEndDateForWeek4;
                // Like every later row, the week 4 row starts 27 days before its end date.
                drCompanyFourWeek.dtmWeekStartDate = drCompanyFourWeek.dtmWeekEndDate.AddDays(-27);
                rdtCompanyFourWeek.Rows.Add(drCompanyFourWeek);

                DateTime temp;

                // i runs from 2 to 14, which gives week numbers 8, 12, … 56, so the table holds 13
                // rows plus the week 4 row. The offset is (i - 1) × 28 days: i = 2 adds 28 days
                // and i = 14 adds 364.
                for (int i = 2; i <= 14; i++)
                {
                    drCompanyFourWeek = (BELNETIX.dstCompanyFourWeek.tblCompanyFourWeekRow)rdtCompanyFourWeek.NewRow();
                    drCompanyFourWeek.lngFKCompany = vintFKCompany;
                    drCompanyFourWeek.lngWeekNumber = i * 4;
                    temp = vdtmPayslipDateForWeek4;
                    temp = temp.AddDays((i - 1) * 7 * 4);
                    drCompanyFourWeek.dtmPayDate = temp;
                    temp = vdtmPayPeriodEndDateForWeek4;
                    temp = temp.AddDays((i - 1) * 7 * 4);
                    drCompanyFourWeek.dtmWeekEndDate = temp;
                    // Each start is its end minus 27, so every row spans 28 days inclusive. The
                    // next row starts at this end + 28 − 27, which is the day after this end, so
                    // periods neither overlap nor leave gaps.
                    temp = drCompanyFourWeek.dtmWeekEndDate;
                    temp = temp.AddDays(-27);
                    drCompanyFourWeek.dtmWeekStartDate = temp;
                    // Only the week 56 row is checked, because 364 days after the week 4 pay date
                    // can fall past the tax year's close.
                    if (i == 14)
                    {
                        // The year is taken from the last four characters of the formatted pay
                        // date, so the cap uses the calendar year in which the week 56 pay date
                        // falls.
                        string yr = drCompanyFourWeek.dtmPayDate.ToString("dd/MM/yyyy");
                        yr = yr.Substring(yr.Length - 4);
                        string dateStr = "05/04/" + yr;//since this is a 4 week period and our start dates are not constant we need to make sure we finish on the 5th April
                        // "05/04/yyyy" is parsed as dd/MM/yyyy, so it is 5 April whatever the
                        // current culture.
                        DateTime dtmEnd = DateTime.ParseExact(dateStr, "dd/MM/yyyy", CultureInfo.InvariantCulture);
                        // Only the pay date is capped. The week 56 end and start dates keep their
                        // 28-day steps, and a pay date already on or before the cap is left as it
                        // is.
                        if (drCompanyFourWeek.dtmPayDate > dtmEnd)
                            drCompanyFourWeek.dtmPayDate = dtmEnd;
                    }
                    rdtCompanyFourWeek.Rows.Add(drCompanyFourWeek);
                }
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnRtn = false;
                throw;
            }
            catch (Exception e)
            {
                blnRtn = false;
                throw;
            }
            finally
            {
            }

            // Every failure leaves by an exception, so a normal return is always true.
            return blnRtn;
        }

        /// <summary>
        /// Returns false, leaving dtmPayslipDate unchanged, when the cached rows could not be
        /// loaded or no row matches the rounded tax week and company. Dates a year or more after
        /// the tax year start take a fixed 28-day step instead.
        /// </summary>
        public bool GetPayslipDateFromDateWithinPeriod(DateTime dtmDateInPeriod, ref DateTime dtmPayslipDate, int vintPKLUTaxYear, int vintPKCompany)
        {
            bool blnRtn = true;
            // A separate instance is used only to load all rows; its own cache field is never
            // used.
            CALDATIX.clsCompanyFourWeek bllCompanyFourWeek = new CALDATIX.clsCompanyFourWeek();
            DraleRix.Generic.clsDate clsDate = new DraleRix.Generic.clsDate();

            int intTaxWeek = 0;

            try
            {
                // The field is assigned before the load runs, so later calls on this instance
                // reuse it whatever this load returned.
                if (dtCompanyFourWeek == null)
                {
                    dtCompanyFourWeek = new BELNETIX.dstCompanyFourWeek.tblCompanyFourWeekDataTable();
                    blnRtn = bllCompanyFourWeek.GetCompanyFourWeekRows(ref dtCompanyFourWeek);
                }

                // At or past one year after dtmTaxYearStart, the payslip date is simply the input
                // plus 28 days, time of day included. No row lookup happens, and the result stays
                // true unless the first cache load failed.
                if (dtmDateInPeriod >= DraleRix.Payroll.clsConstTaxYear.dtmTaxYearStart.AddYears(1))
                {
                    dtmPayslipDate = dtmDateInPeriod.AddDays(28);
                }
                else
                {
                    if (blnRtn)
                    {
                        // The tax week comes from clsDate. If the load failed, this block is
                        // skipped and the method returns false.
                        intTaxWeek = clsDate.GetTaxWeekNumberFromDate(dtmDateInPeriod);

                        // Rounds up to the next multiple of 4, the week number of the period's
                        // last week. For example, week 5 gives 5 % 4 = 1, so the result is (5 / 4)
                        // × 4 + 4 = 8; week 8 stays 8. Integer division drops the remainder.
                        if (intTaxWeek % 4 > 0)
                            intTaxWeek = (intTaxWeek / 4) * 4 + 4;
                        // When no cached row matches, dtmPayslipDate is left as passed in and the
                        // result is false.
                        BELNETIX.dstCompanyFourWeek.tblCompanyFourWeekRow drFound = dtCompanyFourWeek.AsEnumerable().FirstOrDefault(r => r.lngWeekNumber == intTaxWeek && r.lngFKCompany == vintPKCompany);
                        if (drFound != null)
                        {
                            dtmPayslipDate = drFound.dtmPayDate;
                            // The input's hour and minute are added to the stored pay date, so its
                            // own time part is kept and the input's seconds are dropped.
                            dtmPayslipDate = dtmPayslipDate.AddHours(dtmDateInPeriod.Hour);
                            dtmPayslipDate = dtmPayslipDate.AddMinutes(dtmDateInPeriod.Minute);
                        }
                        else
                        {
                            blnRtn = false;
                        }
                    }
                }
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnRtn = false;
                throw;
            }
            catch (Exception e)
            {
                blnRtn = false;
                throw;
            }
            finally
            {
            }

            return blnRtn;
        }

        /// <summary>
        /// Fills rdtCompanyFourWeek through the data layer with the company and week number given;
        /// the result is that call's result.
        /// </summary>
        public bool GetCompanyFourWeekByCompanyWeekNumber(ref BELNETIX.dstCompanyFourWeek.tblCompanyFourWeekDataTable rdtCompanyFourWeek, int vlngFKCompany, int vlngWeekNumber)
        {
            bool blnRtn = true;

            BELNETIX.clsDALCompanyFourWeek dalCompanyFourWeek = new BELNETIX.clsDALCompanyFourWeek();

            try
            {
                blnRtn = dalCompanyFourWeek.SelectCompanyFourWeekByCompanyWeekNumber(vlngFKCompany, vlngWeekNumber ,ref rdtCompanyFourWeek);
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnRtn = false;
                throw;
            }
            catch (Exception e)
            {
                blnRtn = false;
                throw;
            }

            return blnRtn;
        }

        /// <summary>
        /// Finds the pay date of the four-week period before vintPayPeriod for one company and
        /// writes it to rdtmPayslipDate.
        /// </summary>
        public bool GetPayslipDateForPreviousFourWeekFromPayPeriod(int vlngPKCompany, int vintPayPeriod, DraleRix.Payroll.Enums.PayFrequency venmPayFrequency, ref DateTime rdtmPayslipDate)
        {
            bool blnRtn = true;
            try
            {
                int intPayPeriodSearch;
                CALDATIX.clsCompanyFourWeek bllCompanyFourWeek = new CALDATIX.clsCompanyFourWeek();
                BELNETIX.dstCompanyFourWeek.tblCompanyFourWeekDataTable dtCompanyFourWeek = new BELNETIX.dstCompanyFourWeek.tblCompanyFourWeekDataTable();
                BELNETIX.dstCompanyFourWeek.tblCompanyFourWeekRow drCompanyFourWeek;
                DraleRix.Payroll.EnumConversion.clsEnumConversion enumConversion = new DraleRix.Payroll.EnumConversion.clsEnumConversion();

                int intPeriodIncrement = 0;


                // Four periods back: period 8, for example, searches week number 4.
                intPayPeriodSearch = vintPayPeriod - 4;

                // A non-monthly frequency makes the result false, but the lookups below still run
                // and can still set rdtmPayslipDate.
                if (venmPayFrequency != DraleRix.Payroll.Enums.PayFrequency.Monthly)
                {
                    blnRtn = false;
                }

                // Period 1 has no period four back, so the row for week number 1 is read instead
                // and its pay date is moved back by the frequency's increment, counted in months.
                // An increment of 1, for example, gives one month earlier.
                if (vintPayPeriod == 1)
                {
                    if (enumConversion.GetIncrementFromPayFrequencyEnum(venmPayFrequency, ref intPeriodIncrement))
                    {
                        if (bllCompanyFourWeek.GetCompanyFourWeekByCompanyWeekNumber(ref dtCompanyFourWeek, vlngPKCompany, vintPayPeriod))
                        {
                            // Only the first row of the result is read; any further rows are
                            // ignored.
                            drCompanyFourWeek = (BELNETIX.dstCompanyFourWeek.tblCompanyFourWeekRow)dtCompanyFourWeek.Rows[0];
                            rdtmPayslipDate = drCompanyFourWeek.dtmPayDate;
                            // The increment is negated so that AddMonths moves the date backwards.
                            intPeriodIncrement = intPeriodIncrement * -1;
                            rdtmPayslipDate = rdtmPayslipDate.AddMonths(intPeriodIncrement);
                        }
                        else
                        {
                            blnRtn = false;
                        }
                    }
                    else
                    {
                        blnRtn = false;
                    }
                }
                else
                {
                    // Any period other than 1, including periods below 5, searches vintPayPeriod −
                    // 4 as computed above.
                    if (bllCompanyFourWeek.GetCompanyFourWeekByCompanyWeekNumber(ref dtCompanyFourWeek, vlngPKCompany, intPayPeriodSearch))
                    {
                        drCompanyFourWeek = (BELNETIX.dstCompanyFourWeek.tblCompanyFourWeekRow)dtCompanyFourWeek.Rows[0];
                        rdtmPayslipDate = drCompanyFourWeek.dtmPayDate;
                    }
                    else
                    {
                        blnRtn = false;
                    }
                }
            }
            catch (Exception e)
            {
                throw e;
            }
            return blnRtn;
        }

        /// <summary>
        /// Fills rdtCompanyFourWeek through the data layer's SelectNextByFKCompanyAndDate with the
        /// company and date; the result is that call's result.
        /// </summary>
        public bool GetNextCompanyFourWeekRowByDate(int vintFKCompany, DateTime vdtmDate, ref BELNETIX.dstCompanyFourWeek.tblCompanyFourWeekDataTable rdtCompanyFourWeek)
        {
            bool blnRtn = true;

            BELNETIX.clsDALCompanyFourWeek dalCompanyFourWeek = new BELNETIX.clsDALCompanyFourWeek();

            try
            {
                blnRtn = dalCompanyFourWeek.SelectNextByFKCompanyAndDate(vintFKCompany, vdtmDate, ref rdtCompanyFourWeek);
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnRtn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }

            return blnRtn;
        }

        /// <summary>
        /// The same pass-through as GetNextCompanyFourWeekRowByDate, using
        /// SelectLastByFKCompanyAndDate.
        /// </summary>
        public bool GetLastCompanyFourWeekRowByDate(int vintFKCompany, DateTime vdtmDate, ref BELNETIX.dstCompanyFourWeek.tblCompanyFourWeekDataTable rdtCompanyFourWeek)
        {
            bool blnRtn = true;

            BELNETIX.clsDALCompanyFourWeek dalCompanyFourWeek = new BELNETIX.clsDALCompanyFourWeek();

            try
            {
                blnRtn = dalCompanyFourWeek.SelectLastByFKCompanyAndDate(vintFKCompany, vdtmDate, ref rdtCompanyFourWeek);
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnRtn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }

            return blnRtn;
        }

        #region GetCompanyFourWeekRow

        /// <summary>
        /// Loads the row with primary key vintPK into rdtCompanyFourWeek through the data layer.
        /// </summary>
        public bool GetCompanyFourWeekRow(Int32 vintPK, ref BELNETIX.dstCompanyFourWeek.tblCompanyFourWeekDataTable rdtCompanyFourWeek)
        {
            bool blnRtn = true;

            BELNETIX.clsDALCompanyFourWeek dalCompanyFourWeek = new BELNETIX.clsDALCompanyFourWeek();

            try
            {
                blnRtn = dalCompanyFourWeek.SelectRow(vintPK, ref rdtCompanyFourWeek);
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnRtn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }

            return blnRtn;
        }

        #endregion

        #region GetCompanyFourWeekRows

        /// <summary>
        /// Loads every stored row for all companies. GetPayslipDateFromDateWithinPeriod uses it to
        /// fill its cache.
        /// </summary>
        public bool GetCompanyFourWeekRows(ref BELNETIX.dstCompanyFourWeek.tblCompanyFourWeekDataTable rdtCompanyFourWeek)
        {
            bool blnRtn = true;

            BELNETIX.clsDALCompanyFourWeek dalCompanyFourWeek = new BELNETIX.clsDALCompanyFourWeek();

            try
            {
                blnRtn = dalCompanyFourWeek.SelectRows(ref rdtCompanyFourWeek);
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnRtn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }

            return blnRtn;
        }

        #endregion

        #region DeleteCompanyFourWeekRow

        /// <summary>
        /// Deletes the single row whose primary key is vintPK; the data layer's result is returned.
        /// </summary>
        public bool DeleteCompanyFourWeekRow(Int32 vintPK)
        {
            bool blnRtn = true;

            BELNETIX.clsDALCompanyFourWeek dalCompanyFourWeek = new BELNETIX.clsDALCompanyFourWeek();

            try
            {
                blnRtn = dalCompanyFourWeek.DeleteRow(vintPK);
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnRtn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }

            return blnRtn;
        }

        #endregion

        #region DeleteCompanyFourWeekRows

        /// <summary>
        /// Deletes through the data layer's DeleteRows, which takes no key or company filter.
        /// </summary>
        public bool DeleteCompanyFourWeekRows()
        {
            bool blnRtn = true;

            BELNETIX.clsDALCompanyFourWeek dalCompanyFourWeek = new BELNETIX.clsDALCompanyFourWeek();

            try
            {
                blnRtn = dalCompanyFourWeek.DeleteRows();
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnRtn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }

            return blnRtn;
        }
        #endregion

        #region InsertRow

        /// <summary>
        /// The row reaches the data layer only when ValidateCompanyFourWeek returns true. Otherwise
        /// the result is false, any messages are in rlsBLLMessage, and rintPKRowJustInserted is not
        /// passed on.
        /// </summary>
        public bool InsertRow(BELNETIX.dstCompanyFourWeek.tblCompanyFourWeekRow vdrCompanyFourWeek, ref Int32 rintPKRowJustInserted, ref System.Collections.Generic.List<CALDATIX.clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;

            BELNETIX.clsDALCompanyFourWeek dalCompanyFourWeek = new BELNETIX.clsDALCompanyFourWeek();
            CALDATIX.clsCompanyFourWeekValidate bllCompanyFourWeekValidate = new CALDATIX.clsCompanyFourWeekValidate();

            try
            {
                if (bllCompanyFourWeekValidate.ValidateCompanyFourWeek(vdrCompanyFourWeek, ref rlsBLLMessage))
                {
                    blnRtn = dalCompanyFourWeek.InsertRow(vdrCompanyFourWeek, ref rintPKRowJustInserted);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnRtn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }

            return blnRtn;
        }

        #endregion

        #region InsertRow with transaction

        /// <summary>
        /// Validates as the plain InsertRow does, then hands the caller's connection and
        /// transaction to the data layer so the insert runs on them.
        /// </summary>
        public bool InsertRow(BELNETIX.dstCompanyFourWeek.tblCompanyFourWeekRow vdrCompanyFourWeek, ref Int32 rintPKRowJustInserted, ref System.Collections.Generic.List<CALDATIX.clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnRtn = true;

            BELNETIX.clsDALCompanyFourWeek dalCompanyFourWeek = new BELNETIX.clsDALCompanyFourWeek();
            CALDATIX.clsCompanyFourWeekValidate bllCompanyFourWeekValidate = new CALDATIX.clsCompanyFourWeekValidate();

            try
            {
                if (bllCompanyFourWeekValidate.ValidateCompanyFourWeek(vdrCompanyFourWeek, ref rlsBLLMessage))
                {
                    blnRtn = dalCompanyFourWeek.InsertRow(vdrCompanyFourWeek, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnRtn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }

            return blnRtn;
        }

        #endregion

        #region UpdateRow

        /// <summary>
        /// Validates before updating. A false validation skips the data layer and returns false,
        /// leaving any messages in rlsBLLMessage.
        /// </summary>
        public bool UpdateRow(BELNETIX.dstCompanyFourWeek.tblCompanyFourWeekRow vdrCompanyFourWeek, ref System.Collections.Generic.List<CALDATIX.clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;

            BELNETIX.clsDALCompanyFourWeek dalCompanyFourWeek = new BELNETIX.clsDALCompanyFourWeek();
            CALDATIX.clsCompanyFourWeekValidate bllCompanyFourWeekValidate = new CALDATIX.clsCompanyFourWeekValidate();

            try
            {
                if (bllCompanyFourWeekValidate.ValidateCompanyFourWeek(vdrCompanyFourWeek, ref rlsBLLMessage))
                {
                    blnRtn = dalCompanyFourWeek.UpdateRow(vdrCompanyFourWeek);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnRtn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }

            return blnRtn;
        }

        #endregion

        #region UpdateRow with transaction

        /// <summary>
        /// Validates as the plain UpdateRow does, then updates on the caller's connection and
        /// transaction.
        /// </summary>
        public bool UpdateRow(BELNETIX.dstCompanyFourWeek.tblCompanyFourWeekRow vdrCompanyFourWeek, ref System.Collections.Generic.List<CALDATIX.clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnRtn = true;

            BELNETIX.clsDALCompanyFourWeek dalCompanyFourWeek = new BELNETIX.clsDALCompanyFourWeek();
            CALDATIX.clsCompanyFourWeekValidate bllCompanyFourWeekValidate = new CALDATIX.clsCompanyFourWeekValidate();

            try
            {
                if (bllCompanyFourWeekValidate.ValidateCompanyFourWeek(vdrCompanyFourWeek, ref rlsBLLMessage))
                {
                    blnRtn = dalCompanyFourWeek.UpdateRow(vdrCompanyFourWeek, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnRtn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }

            return blnRtn;
        }

        #endregion

        #region SaveRow

        /// <summary>
        /// Does not validate, and rlsBLLMessage is not used. A positive lngPKCompanyFourWeek
        /// updates the row; zero or negative inserts it, and only the insert receives
        /// rintPKRowJustInserted.
        /// </summary>
        public bool SaveRow(BELNETIX.dstCompanyFourWeek.tblCompanyFourWeekRow vdrCompanyFourWeek, ref Int32 rintPKRowJustInserted, ref System.Collections.Generic.List<CALDATIX.clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;

            BELNETIX.clsDALCompanyFourWeek dalCompanyFourWeek = new BELNETIX.clsDALCompanyFourWeek();

            try
            {
                if (vdrCompanyFourWeek.lngPKCompanyFourWeek > 0)
                {
                    blnRtn = dalCompanyFourWeek.UpdateRow(vdrCompanyFourWeek);
                }
                else
                {
                    blnRtn = dalCompanyFourWeek.InsertRow(vdrCompanyFourWeek, ref rintPKRowJustInserted);
                }
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnRtn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }

            return blnRtn;
        }

        #endregion

        #region SaveRow with transaction

        /// <summary>
        /// Chooses between update and insert in the same way as the plain SaveRow, also without
        /// validation, but on the caller's connection and transaction.
        /// </summary>
        public bool SaveRow(BELNETIX.dstCompanyFourWeek.tblCompanyFourWeekRow vdrCompanyFourWeek, ref Int32 rintPKRowJustInserted, ref System.Collections.Generic.List<CALDATIX.clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnRtn = true;

            BELNETIX.clsDALCompanyFourWeek dalCompanyFourWeek = new BELNETIX.clsDALCompanyFourWeek();

            try
            {
                if (vdrCompanyFourWeek.lngPKCompanyFourWeek > 0)
                {
                    blnRtn = dalCompanyFourWeek.UpdateRow(vdrCompanyFourWeek, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRtn = dalCompanyFourWeek.InsertRow(vdrCompanyFourWeek, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnRtn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }

            return blnRtn;
        }

        #endregion

        #region GetRowsByFKCompany

        /// <summary>
        /// Fills rdtCompanyFourWeek with the rows the data layer selects for company key vintFK.
        /// </summary>
        public bool GetRowsByFKCompany(Int32 vintFK, ref BELNETIX.dstCompanyFourWeek.tblCompanyFourWeekDataTable rdtCompanyFourWeek)
        {
            bool blnRtn = true;

            BELNETIX.clsDALCompanyFourWeek dalCompanyFourWeek = new BELNETIX.clsDALCompanyFourWeek();

            try
            {
                blnRtn = dalCompanyFourWeek.SelectByFKCompany(vintFK, ref rdtCompanyFourWeek);
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnRtn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }

            return blnRtn;
        }

        #endregion

        #region DeleteRowsByFKCompany

        /// <summary>
        /// Deletes the rows the data layer matches on company key vintFK.
        /// </summary>
        public bool DeleteRowsByFKCompany(Int32 vintFK)
        {
            bool blnRtn = true;

            BELNETIX.clsDALCompanyFourWeek dalCompanyFourWeek = new BELNETIX.clsDALCompanyFourWeek();

            try
            {
                blnRtn = dalCompanyFourWeek.DeleteByFKCompany(vintFK);
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnRtn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }

            return blnRtn;
        }

        #endregion
    }
}
