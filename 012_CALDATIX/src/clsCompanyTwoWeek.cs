/*
 * Builds and reads a company's fortnightly pay calendar, where each row holds a company key, an
 * even week number, a pay date and a 14-day start/end span. GenerateTaxTwoWeeks fills a caller's
 * table in memory from a seed week-2 pay date and period end date. The other methods pass straight
 * through to clsDALCompanyTwoWeek to select, delete, insert or update rows by key, company, week
 * number or date. GetPayslipDateFromDateWithinPeriod loads every stored row into an instance field
 * once, then maps a date to its fortnight's pay date. Insert and update run
 * clsCompanyTwoWeekValidate first, while SaveRow chooses update or insert by key alone.
 */
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using System.Windows.Forms;
using CALDATIX;
using System.Data.SqlClient;
using BELNETIX;
using DraleRix.Generic;
using DraleRix.Payroll.Enums;

namespace CALDATIX
{
    public class clsCompanyTwoWeek
    {
        /// <summary>
        /// Cache of all stored rows, loaded by GetPayslipDateFromDateWithinPeriod the first time it
        /// is null and reused on later calls on the same instance; nothing refreshes it, so rows
        /// saved afterwards are not seen by that instance.
        /// </summary>
        BELNETIX.dstCompanyTwoWeek.tblCompanyTwoWeekDataTable dtCompanyTwoWeek;


        /// <summary>
        /// Only fills rdtCompanyTwoWeek in memory and saves nothing; returns true unless an
        /// exception escapes.
        /// </summary>
        public bool GenerateTaxTwoWeeks(DateTime vdtmPayslipDateForWeek2, DateTime vdtmPayPeriodEndDateForWeek2, ref BELNETIX.dstCompanyTwoWeek.tblCompanyTwoWeekDataTable rdtCompanyTwoWeek, int vintFKCompany)
        {
            bool flblnreturn = true;

            try
            {
                // Clearing first stops a repeated call from appending a second calendar behind the
                // first.
                rdtCompanyTwoWeek.Clear();

                BELNETIX.dstCompanyTwoWeek.tblCompanyTwoWeekRow drCompanyTwoWeek = rdtCompanyTwoWeek.NewtblCompanyTwoWeekRow();

                drCompanyTwoWeek.lngFKCompany = vintFKCompany;
                // The first row is week 2, taken directly from the parameters; the loop below adds
                // weeks 4 to 54.
                drCompanyTwoWeek.lngWeekNumber = 2;
                drCompanyTwoWeek.dtmPayDate = vdtmPayslipDateForWeek2;
                drCompanyTwoWeek.dtmWeekEndDate = vdtmPayPeriodEndDateForWeek2;
                // Going back 13 days makes start and end an inclusive 14-day span: an end on day
                // 14 gives a start on day 1.
                drCompanyTwoWeek.dtmWeekStartDate = drCompanyTwoWeek.dtmWeekEndDate.AddDays(-13);
                rdtCompanyTwoWeek.Rows.Add(drCompanyTwoWeek);

                // intLoop runs from 2 to 27, adding 26 rows with week numbers 4, 6, ... 54, so the
                // table ends with 27 rows.
                for (int intLoop = 2; intLoop <= 27; intLoop++)
                {
                    drCompanyTwoWeek = rdtCompanyTwoWeek.NewtblCompanyTwoWeekRow();

                    drCompanyTwoWeek.lngFKCompany = vintFKCompany;
                    drCompanyTwoWeek.lngWeekNumber = intLoop * 2;
                    DateTime flTempDate = vdtmPayslipDateForWeek2;
                    // Each fortnight is offset from the seed by (intLoop - 1) * 14 days; for
                    // example intLoop 3 gives week 6, paid 28 days after the week-2 pay date.
                    flTempDate = flTempDate.AddDays((intLoop - 1) * 14);
                    drCompanyTwoWeek.dtmPayDate = flTempDate;
                                        
                    flTempDate = vdtmPayPeriodEndDateForWeek2;
                    // The end date gets the same offset, so the gap between pay date and end date
                    // stays the same for every row.
                    flTempDate = flTempDate.AddDays((intLoop - 1) * 14);
                    drCompanyTwoWeek.dtmWeekEndDate = flTempDate;

                    flTempDate = drCompanyTwoWeek.dtmWeekEndDate;
                    flTempDate = flTempDate.AddDays(-13);
                    drCompanyTwoWeek.dtmWeekStartDate = flTempDate;

                    // Only the last row, week 54, can have its pay date capped.
                    if (intLoop == 27)
                    {
                        // The year is the last four characters of the formatted pay date, so the
                        // cap is 5 April of the same calendar year as this row's pay date.
                        string flstrTempYear = drCompanyTwoWeek.dtmPayDate.ToString("dd/MM/yyyy");
                        flstrTempYear = flstrTempYear.Substring(flstrTempYear.Length - 4);
                        string flstrTemp = "05/04/" + flstrTempYear;

                        DateTime flLastDayOfTaxYear = DateTime.ParseExact(flstrTemp, "dd/MM/yyyy", CultureInfo.InvariantCulture);

                        // The week-54 pay date is 364 days after the seed; if that lands after 5
                        // April, it is pulled back to 5 April, and if it is on or before that day
                        // it is kept.
                        if (drCompanyTwoWeek.dtmPayDate > flLastDayOfTaxYear)
                        {
                            drCompanyTwoWeek.dtmPayDate = flLastDayOfTaxYear;
                        }

                    }

                    rdtCompanyTwoWeek.Rows.Add(drCompanyTwoWeek);
                }

            }// end try
            catch (SqlException e)
            {
                // The exception goes on to the caller, so no false result is returned from this
                // path.
                flblnreturn = false;
                throw;
            }
            catch (Exception e)
            {
                flblnreturn = false;
                throw;
            }

            return flblnreturn;
        }

        /// <summary>
        /// Gives the pay date of the fortnight that contains dtmDateInPeriod, writing it into
        /// dtmPayslipDate; the result is false if loading the cache reported false or no row
        /// matches.
        /// </summary>
        public bool GetPayslipDateFromDateWithinPeriod(DateTime dtmDateInPeriod, ref DateTime dtmPayslipDate, int vintPKLUTaxYear, int vintPKCompany)
        {
            bool flblnreturn = true;
            int intTaxWeek = 0;

            // A second instance is used only to load rows into this instance's cache field.
            clsCompanyTwoWeek flclsCompanyTwoWeek = new clsCompanyTwoWeek();
            clsDate flclsDate = new clsDate();


            try
            {
                // The load runs only while the cache is null, so after the first call the same
                // rows are reused.
                if (dtCompanyTwoWeek == null){

                dtCompanyTwoWeek = new dstCompanyTwoWeek.tblCompanyTwoWeekDataTable();
                flblnreturn = flclsCompanyTwoWeek.GetCompanyTwoWeekRows(ref dtCompanyTwoWeek);
                }

                // use new HMRC rules which are calendar monthly, weekly (or 2 week).
                if (dtmDateInPeriod >= DraleRix.Payroll.clsConstTaxYear.dtmTaxYearStart.AddYears(1)) 
                {
                    // Dates on or after one year past clsConstTaxYear.dtmTaxYearStart skip the
                    // table: the pay date is simply 14 days later, with the time of day kept, so
                    // day 3 at 09:30 gives day 17 at 09:30.
                    dtmPayslipDate = dtmDateInPeriod.AddDays(14);
                
                }else{

                    // If loading the cache returned false, the table is not consulted,
                    // dtmPayslipDate stays as passed in, and false is returned.
                    if (flblnreturn == true){

                        intTaxWeek = flclsDate.GetTaxWeekNumberFromDate(dtmDateInPeriod);

                        // Rows exist only for even week numbers, so an odd week is rounded up to
                        // the fortnight's row: week 7 uses row 8, and week 8 stays 8.
                        if (intTaxWeek % 2 > 0){
                            intTaxWeek = intTaxWeek + 1;
                        }

                        // The cache holds rows for every company that SelectRows returned, so the
                        // match needs both week number and company; the first match wins.
                        dstCompanyTwoWeek.tblCompanyTwoWeekRow flDRFound = dtCompanyTwoWeek.AsEnumerable().
                            Where(flvarRecord => flvarRecord.lngWeekNumber == intTaxWeek && flvarRecord.lngFKCompany == vintPKCompany).
                            FirstOrDefault();

                        // No row for the fortnight leaves dtmPayslipDate as the caller passed it
                        // and returns false.
                        if (flDRFound == null){
                            flblnreturn = false;
                            return flblnreturn;
                        }

                        // The stored pay date is used as it is, then the hour and minute of the
                        // input are added: a stored midnight pay date and an input of 14:05 give
                        // the pay date at 14:05, and seconds are not carried over.
                        dtmPayslipDate = flDRFound.dtmPayDate;

                        dtmPayslipDate = dtmPayslipDate.AddHours(dtmDateInPeriod.Hour);
                        dtmPayslipDate = dtmPayslipDate.AddMinutes(dtmDateInPeriod.Minute);

                        
                    }

                }



            }// end try
            catch (SqlException e)
            {
                flblnreturn = false;
                throw;
            }
            catch (Exception e)
            {
                flblnreturn = false;
                throw;
            }

            return flblnreturn; //Result of Retrieve data


            
        }

        /// <summary>
        /// Hands the company and week number to the data layer; what rows end up in
        /// rdtCompanyTwoWeek and whether true is returned are decided there.
        /// </summary>
        public bool GetCompanyTwoWeekByCompanyWeekNumber(ref dstCompanyTwoWeek.tblCompanyTwoWeekDataTable rdtCompanyTwoWeek, int vlngFKCompany, int vlngWeekNumber)
        {
            bool flblnreturn = true;
            clsDALCompanyTwoWeek fldalDALCompanyTwoWeek = new clsDALCompanyTwoWeek();

            try
            {

                flblnreturn = fldalDALCompanyTwoWeek.SelectCompanyTwoWeekByCompanyWeekNumber(vlngFKCompany, vlngWeekNumber, ref rdtCompanyTwoWeek); ;

            }// end try
            catch (SqlException e)
            {
                flblnreturn = false;
                throw;
            }
            catch (Exception e)
            {
                flblnreturn = false;
                throw;
            }

            return flblnreturn; //Result of Retrieve data
        }

        /// <summary>
        /// Finds the pay date of the fortnight before vintPayPeriod for a company and writes it to
        /// rdtmPayslipDate; false means the date could not be found or the frequency is monthly.
        /// </summary>
        public bool GetPayslipDateForPreviousTwoWeekFromPayPeriod(int vlngPKCompany, int vintPayPeriod, DraleRix.Payroll.Enums.PayFrequency venmPayFrequency, ref DateTime rdtmPayslipDate)
        {
            bool flblnreturn = true;
                  

            try
            {

             clsCompanyTwoWeek flCompanyTWoWeek=new clsCompanyTwoWeek();
               BELNETIX.dstCompanyTwoWeek.tblCompanyTwoWeekDataTable flDTCompanyTwoWeek =new BELNETIX.dstCompanyTwoWeek.tblCompanyTwoWeekDataTable();
               BELNETIX.dstCompanyTwoWeek.tblCompanyTwoWeekRow flDRNextPayRow;
               DraleRix.Payroll.EnumConversion.clsEnumConversion fldecConverter = new DraleRix.Payroll.EnumConversion.clsEnumConversion();
            int intMonths=0;
            // Gives the even period two steps back from an even period, or one step back from an
            // odd one: 6 gives 4, 7 gives 6 (7 - 2 + 1), and 1 gives 0, which is handled
            // separately below.
            int intPreviousPayPeriod = vintPayPeriod - 2 + (vintPayPeriod % 2);
                    

                // A monthly frequency makes the result false, but the lookups below still run and
                // can still set rdtmPayslipDate.
                if (venmPayFrequency == DraleRix.Payroll.Enums.PayFrequency.Monthly)
                {
                    flblnreturn = false;
                 
                }
               

                // Period 1 has no earlier row to read, so its date comes from period 1's own row
                // moved back by the frequency's increment.
                if (vintPayPeriod == 1)
                {
                    // The increment filled into intMonths is negated and applied with AddMonths,
                    // so an increment of 1 gives a date one calendar month before period 1's pay
                    // date.
                    if (fldecConverter.GetIncrementFromPayFrequencyEnum(venmPayFrequency, ref intMonths))
                    {
                        if (flCompanyTWoWeek.GetCompanyTwoWeekByCompanyWeekNumber(ref flDTCompanyTwoWeek, vlngPKCompany, vintPayPeriod))
                        {
                            // Only the first returned row is read; its pay date is the starting
                            // point for the step back.
                            flDRNextPayRow = (dstCompanyTwoWeek.tblCompanyTwoWeekRow)flDTCompanyTwoWeek.Rows[0];
                            rdtmPayslipDate = flDRNextPayRow.dtmPayDate;
                            intMonths = intMonths * -1;
                            rdtmPayslipDate = rdtmPayslipDate.AddMonths(intMonths);
                        }else{
                            flblnreturn = false;
                        }
                    }else{
                        flblnreturn = false;
                    }
                }else{

                    

                    // For later periods, the pay date of the previous stored fortnight row is
                    // read directly.
                    if (flCompanyTWoWeek.GetCompanyTwoWeekByCompanyWeekNumber(ref flDTCompanyTwoWeek,vlngPKCompany, intPreviousPayPeriod)){
                        flDRNextPayRow=(dstCompanyTwoWeek.tblCompanyTwoWeekRow)flDTCompanyTwoWeek.Rows[0];
                        rdtmPayslipDate=flDRNextPayRow.dtmPayDate;
                    }else{
                        flblnreturn=false;
                    }
                }



            }// end try
            
            catch (Exception e)
            {
                // Any exception is passed to the caller unchanged.
                throw;
            }

            return flblnreturn; //Result of Retrieve data
        }

        /// <summary>
        /// Wraps SelectNextByFKCompanyAndDate; the choice of row for the company and date is made
        /// in the data layer.
        /// </summary>
        public bool GetNextCompanyTwoWeekRowByDate(int vintFKCompany, DateTime vdtmDate, ref dstCompanyTwoWeek.tblCompanyTwoWeekDataTable rdtCompanyTwoWeek)
        {
            bool flblnreturn = true;
            clsDALCompanyTwoWeek fldalDALtblCompanyTwoWeek = new clsDALCompanyTwoWeek();

            try
            {

                flblnreturn = fldalDALtblCompanyTwoWeek.SelectNextByFKCompanyAndDate(vintFKCompany, vdtmDate, ref rdtCompanyTwoWeek);

            }// end try
            catch (SqlException e)
            {
                flblnreturn = false;
                // Rethrows the caught exception, so false is never returned from this handler.
                throw e;
            }
            catch (Exception e)
            {
                flblnreturn = false;
                throw e;
            }

            return flblnreturn; //Result of Retrieve data
        }

        /// <summary>
        /// Wraps SelectLastByFKCompanyAndDate; which row is returned for the company and date is
        /// decided in the data layer.
        /// </summary>
        public bool GetLastCompanyTwoWeekRowByDate(int vintFKCompany, DateTime vdtmDate, ref dstCompanyTwoWeek.tblCompanyTwoWeekDataTable rdtCompanyTwoWeek)
        {
            bool flblnreturn = true;
            clsDALCompanyTwoWeek fldalDALtblCompanyTwoWeek = new clsDALCompanyTwoWeek();

            try
            {

                flblnreturn = fldalDALtblCompanyTwoWeek.SelectLastByFKCompanyAndDate(vintFKCompany, vdtmDate, ref rdtCompanyTwoWeek);

            }// end try
            catch (SqlException e)
            {
                flblnreturn = false;
                throw e;
            }
            catch (Exception e)
            {
                flblnreturn = false;
                throw e;
            }

            return flblnreturn; //Result of Retrieve data
        }

        /// <summary>
        /// Loads the single row with key vintPK into rdtCompanyTwoWeek through the data layer.
        /// </summary>
        public bool GetCompanyTwoWeekRow(int vintPK, ref dstCompanyTwoWeek.tblCompanyTwoWeekDataTable rdtCompanyTwoWeek)
        {
            bool flblnreturn = true;
            clsDALCompanyTwoWeek fldalDALtblCompanyTwoWeek = new clsDALCompanyTwoWeek();           

            try
            {

                flblnreturn = fldalDALtblCompanyTwoWeek.SelectRow(vintPK, ref rdtCompanyTwoWeek);

            }// end try
            catch (SqlException e)
            {
                flblnreturn = false;
                throw e;
            }
            catch (Exception e)
            {
                flblnreturn = false;
                throw e;
            }

            return flblnreturn; //Result of Retrieve data
        }

        /// <summary>
        /// Loads every row SelectRows returns, with no company filter;
        /// GetPayslipDateFromDateWithinPeriod uses it to fill its cache.
        /// </summary>
        public bool GetCompanyTwoWeekRows(ref dstCompanyTwoWeek.tblCompanyTwoWeekDataTable rdtCompanyTwoWeek)
        {
            bool flblnreturn = true;
            clsDALCompanyTwoWeek fldalDALtblCompanyTwoWeek = new clsDALCompanyTwoWeek();

            try
            {

                flblnreturn = fldalDALtblCompanyTwoWeek.SelectRows(ref rdtCompanyTwoWeek);

            }// end try
            catch (SqlException e)
            {
                flblnreturn = false;
                throw e;
            }
            catch (Exception e)
            {
                flblnreturn = false;
                throw e;
            }

            return flblnreturn; //Result of Retrieve data
        }

        /// <summary>
        /// Deletes the row with key vintPK through the data layer and returns its result.
        /// </summary>
        public bool DeleteCompanyTwoWeekRow(int vintPK)
        {
            bool flblnreturn = true;
            clsDALCompanyTwoWeek fldalDALtblCompanyTwoWeek = new clsDALCompanyTwoWeek();

            try
            {

                flblnreturn = fldalDALtblCompanyTwoWeek.DeleteRow(vintPK);

            }// end try
            catch (SqlException e)
            {
                flblnreturn = false;
                throw e;
            }
            catch (Exception e)
            {
                flblnreturn = false;
                throw e;
            }

            return flblnreturn;
        }

        /// <summary>
        /// Calls DeleteRows with no key or company argument, so which rows go is decided entirely
        /// by the data layer.
        /// </summary>
        public bool DeleteCompanyTwoWeekRows()
        {
            bool flblnreturn = true;
            clsDALCompanyTwoWeek fldalDALtblCompanyTwoWeek = new clsDALCompanyTwoWeek();

            try
            {

                flblnreturn = fldalDALtblCompanyTwoWeek.DeleteRows();

            }// end try
            catch (SqlException e)
            {
                flblnreturn = false;
                throw e;
            }
            catch (Exception e)
            {
                flblnreturn = false;
                throw e;
            }

            return flblnreturn;
        }

        /// <summary>
        /// Validates the row before inserting; on success the data layer sets
        /// rintPKRowJustInserted.
        /// </summary>
        public bool InsertRow(BELNETIX.dstCompanyTwoWeek.tblCompanyTwoWeekRow vdrCompanyTwoWeek, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool flblnreturn = true;
            clsDALCompanyTwoWeek fldalDALtblCompanyTwoWeek = new clsDALCompanyTwoWeek();
            clsCompanyTwoWeekValidate flclsValidate = new clsCompanyTwoWeekValidate();

            try
            {
                // Validation adds its messages to rlsBLLMessage; when it fails, no database call
                // is made and false is returned.
                if (flclsValidate.ValidateCompanyTwoWeek(vdrCompanyTwoWeek, ref rlsBLLMessage))
                {
                    flblnreturn = fldalDALtblCompanyTwoWeek.InsertRow(vdrCompanyTwoWeek, ref rintPKRowJustInserted);
                }
                else
                {
                    flblnreturn = false;
                }

            }// end try
            catch (SqlException e)
            {
                flblnreturn = false;
                throw e;
            }
            catch (Exception e)
            {
                flblnreturn = false;
                throw e;
            }

            return flblnreturn;
        }

        /// <summary>
        /// Same as the overload above, but the connection and transaction go to the data layer so
        /// the insert can join work already open; this method neither commits nor rolls back.
        /// </summary>
        public bool InsertRow(BELNETIX.dstCompanyTwoWeek.tblCompanyTwoWeekRow vdrCompanyTwoWeek, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage,
                    ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool flblnreturn = true;
            clsDALCompanyTwoWeek fldalDALtblCompanyTwoWeek = new clsDALCompanyTwoWeek();
            clsCompanyTwoWeekValidate flclsValidate = new clsCompanyTwoWeekValidate();

            try
            {
                if (flclsValidate.ValidateCompanyTwoWeek(vdrCompanyTwoWeek, ref rlsBLLMessage))
                {
                    flblnreturn = fldalDALtblCompanyTwoWeek.InsertRow(vdrCompanyTwoWeek, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    flblnreturn = false;
                }

            }// end try
            catch (SqlException e)
            {
                flblnreturn = false;
                throw e;
            }
            catch (Exception e)
            {
                flblnreturn = false;
                throw e;
            }

            return flblnreturn;
        }

        /// <summary>
        /// Validates the row, then updates it through the data layer; an invalid row returns false
        /// with messages in rlsBLLMessage.
        /// </summary>
        public bool UpdateRow(BELNETIX.dstCompanyTwoWeek.tblCompanyTwoWeekRow vdrCompanyTwoWeek, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool flblnreturn = true;
            clsDALCompanyTwoWeek fldalDALtblCompanyTwoWeek = new clsDALCompanyTwoWeek();
            clsCompanyTwoWeekValidate flclsValidate = new clsCompanyTwoWeekValidate();

            try
            {
                if (flclsValidate.ValidateCompanyTwoWeek(vdrCompanyTwoWeek, ref rlsBLLMessage))
                {
                    flblnreturn = fldalDALtblCompanyTwoWeek.UpdateRow(vdrCompanyTwoWeek);
                }
                else
                {
                    flblnreturn = false;
                }

            }// end try
            catch (SqlException e)
            {
                flblnreturn = false;
                throw e;
            }
            catch (Exception e)
            {
                flblnreturn = false;
                throw e;
            }

            return flblnreturn;
        }

        /// <summary>
        /// Transaction-aware update: rcnn and rtrn are passed on unchanged, and committing is left
        /// outside this method.
        /// </summary>
        public bool UpdateRow(BELNETIX.dstCompanyTwoWeek.tblCompanyTwoWeekRow vdrCompanyTwoWeek,
                    ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool flblnreturn = true;
            clsDALCompanyTwoWeek fldalDALtblCompanyTwoWeek = new clsDALCompanyTwoWeek();
            clsCompanyTwoWeekValidate flclsValidate = new clsCompanyTwoWeekValidate();

            try
            {
                if (flclsValidate.ValidateCompanyTwoWeek(vdrCompanyTwoWeek, ref rlsBLLMessage))
                {
                    flblnreturn = fldalDALtblCompanyTwoWeek.UpdateRow(vdrCompanyTwoWeek, ref rcnn, ref rtrn);
                }
                else
                {
                    flblnreturn = false;
                }

            }// end try
            catch (SqlException e)
            {
                flblnreturn = false;
                throw e;
            }
            catch (Exception e)
            {
                flblnreturn = false;
                throw e;
            }

            return flblnreturn;
        }

        /// <summary>
        /// Saves without validation, and rlsBLLMessage is not touched: a key above 0 means an
        /// update, while 0 or below means an insert that fills rintPKRowJustInserted.
        /// </summary>
        public bool SaveRow(BELNETIX.dstCompanyTwoWeek.tblCompanyTwoWeekRow vdrCompanyTwoWeek, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool flblnreturn = true;
            clsDALCompanyTwoWeek fldalDALtblCompanyTwoWeek = new clsDALCompanyTwoWeek();

            try
            {
                if (vdrCompanyTwoWeek.lngPKCompanyTwoWeek > 0)
                {
                    flblnreturn = fldalDALtblCompanyTwoWeek.UpdateRow(vdrCompanyTwoWeek);
                }
                else
                {
                    flblnreturn = fldalDALtblCompanyTwoWeek.InsertRow(vdrCompanyTwoWeek, ref rintPKRowJustInserted);
                }

            }// end try
            catch (SqlException e)
            {
                flblnreturn = false;
                throw e;
            }
            catch (Exception e)
            {
                flblnreturn = false;
                throw e;
            }

            return flblnreturn;
        }

        /// <summary>
        /// Same update-or-insert choice as the overload above, run on the caller's connection and
        /// transaction.
        /// </summary>
        public bool SaveRow(BELNETIX.dstCompanyTwoWeek.tblCompanyTwoWeekRow vdrCompanyTwoWeek, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool flblnreturn = true;
            clsDALCompanyTwoWeek fldalDALtblCompanyTwoWeek = new clsDALCompanyTwoWeek();

            try
            {
                if (vdrCompanyTwoWeek.lngPKCompanyTwoWeek > 0)
                {
                    flblnreturn = fldalDALtblCompanyTwoWeek.UpdateRow(vdrCompanyTwoWeek, ref rcnn, ref rtrn);
                }
                else
                {
                    flblnreturn = fldalDALtblCompanyTwoWeek.InsertRow(vdrCompanyTwoWeek, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }

            }// end try
            catch (SqlException e)
            {
                flblnreturn = false;
                throw e;
            }
            catch (Exception e)
            {
                flblnreturn = false;
                throw e;
            }

            return flblnreturn;
        }

        /// <summary>
        /// Loads the rows the data layer returns for company vintFK into rdtCompanyTwoWeek.
        /// </summary>
        public bool GetRowsByFKCompany(int vintFK, ref dstCompanyTwoWeek.tblCompanyTwoWeekDataTable rdtCompanyTwoWeek)
        {
            bool flblnreturn = true;
            clsDALCompanyTwoWeek fldalDALtblCompanyTwoWeek = new clsDALCompanyTwoWeek();

            try
            {

                flblnreturn = fldalDALtblCompanyTwoWeek.SelectByFKCompany(vintFK, ref rdtCompanyTwoWeek);

            }// end try
            catch (SqlException e)
            {
                flblnreturn = false;
                throw e;
            }
            catch (Exception e)
            {
                flblnreturn = false;
                throw e;
            }

            return flblnreturn; //Result of Retrieve data
        }

        /// <summary>
        /// Deletes rows for company vintFK through the data layer, for example before
        /// GenerateTaxTwoWeeks output is saved again.
        /// </summary>
        public bool DeleteRowsByFKCompany(int vintFK)
        {
            bool flblnreturn = true;
            clsDALCompanyTwoWeek fldalDALtblCompanyTwoWeek = new clsDALCompanyTwoWeek();

            try
            {

                flblnreturn = fldalDALtblCompanyTwoWeek.DeleteByFKCompany(vintFK);

            }// end try
            catch (SqlException e)
            {
                flblnreturn = false;
                throw e;
            }
            catch (Exception e)
            {
                flblnreturn = false;
                throw e;
            }

            return flblnreturn;
        }


    }//end Class
}//end Namespace
