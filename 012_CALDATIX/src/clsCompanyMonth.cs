using System;
using System.Collections.Generic;
using System.Linq;
using System.Data.SqlClient;

using DraleRix.Payroll;
using DraleRix.Payroll.Enums;
using BELNETIX; 
using DraleRix.Payroll.EnumConversion;

namespace CALDATIX
{
    public class clsCompanyMonth
    {
        /// <summary>
        /// This field is the lazily filled cache used by GetPayslipDateFromDateWithinPeriod.
        /// </summary>
        private BELNETIX.dstCompanyMonth.tblCompanyMonthDataTable
            dtCompanyMonth = null;

        DateTime dtmLastValidPayslipDate = new DateTime();

        /// <summary>
        /// This copies every period month of the tax year into company month rows for one company,
        /// on the caller's connection and transaction. Committing or rolling back is left to the
        /// caller.
        /// </summary>
        public bool CreateDefaultTaxMonthsFromPeriodMonths(int vintPKLUTaxYear, int vintPKCompany,
            ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRes = true;
            int rintPKRowJustInserted = 0;
            clsPeriodMonth objPeriodMonth = new clsPeriodMonth();
            dstPeriodMonth.tblPeriodMonthDataTable vdtPeriodMonth = new dstPeriodMonth.tblPeriodMonthDataTable();
            clsCompanyMonth objCompanyMonth = new clsCompanyMonth();
            dstCompanyMonth.tblCompanyMonthDataTable dtCompanyMonth = new dstCompanyMonth.tblCompanyMonthDataTable();

            try
            {
                // If this read fails, blnRes becomes false and stays false whatever the saves
                // below return.
                blnRes = objPeriodMonth.GetRowsByFKLUTaxYear(vintPKLUTaxYear, ref vdtPeriodMonth);
                dtCompanyMonth.Clear();

                foreach (dstPeriodMonth.tblPeriodMonthRow drPeriodMonth in vdtPeriodMonth.Rows)
                {
                    dstCompanyMonth.tblCompanyMonthRow dr =
                        (dstCompanyMonth.tblCompanyMonthRow)dtCompanyMonth.NewRow();

                    // The new row keeps its default key, so the key check in SaveRow decides
                    // between insert and update from that default value.
                    dr.lngFKCompany = vintPKCompany;
                    dr.lngMonthNumber = drPeriodMonth.lngMonthNumber;
                    dr.dtmMonthStartDate = drPeriodMonth.dtmMonthStartDate;
                    dr.dtmMonthEndDate = drPeriodMonth.dtmMonthEndDate;
                    dr.dtmPayDate = drPeriodMonth.dtmPayDate;

                    // A failed save makes the method return false; later rows are still saved.
                    // This SaveRow overload does not call the validator.
                    blnRes &= objCompanyMonth.SaveRow(dr, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException)
            {
                blnRes = false;
                throw;
            }
            catch (Exception)
            {
                blnRes = false;
                throw;
            }
            finally
            {
                //transaction would be handled in the calling method
            }

            return blnRes;
        }

        public bool GetPayslipDateFromDateWithinPeriod(DateTime dtmDateInPeriod,
            ref DateTime dtmPayslipDate, int vintPKLUTaxYear, int vintPKCompany)
        {
            bool blnRes = true;
            clsCompanyMonth objCompanyMonth = new clsCompanyMonth();

            try
            {
                // The table is loaded once per instance and then reused. Later calls on the same
                // object see the same rows even if the database has since changed. The load reads
                // every company month row, and the lookup below keeps to vintPKCompany's rows; it
                // does not filter by tax year.
                if (dtCompanyMonth == null)
                {
                    dtCompanyMonth = new dstCompanyMonth.tblCompanyMonthDataTable();

                    blnRes = objCompanyMonth.GetCompanyMonthRows(ref dtCompanyMonth);
                }

                // Any date on or after one year past the tax year start skips the table entirely
                // and is returned one month later, time included. For example, a date in the
                // second month of the following year returns a date in its third month.
                if (dtmDateInPeriod >= clsConstTaxYear.dtmTaxYearStart.AddYears(1))
                {
                    //if the date is in the next tax year, just add a month.
                    //since if the next year is in question, that month's payroll
                    //may not yet have been generated
                    dtmPayslipDate = dtmDateInPeriod.AddMonths(1);
                }
                else
                {
                    // When the load reports failure, dtmPayslipDate is left as the caller passed
                    // it and false is returned.
                    if (blnRes)
                    {
                        // Only the first month whose start is strictly before the date and whose
                        // end is on or after it is used. A date equal to a month's start date
                        // therefore falls into the previous month. If no row matches,
                        // dtmPayslipDate is left as the caller passed it and false is returned.
                        BELNETIX.dstCompanyMonth.tblCompanyMonthRow drFound =
                                         (from d in dtCompanyMonth.AsEnumerable()
                                          where d.lngFKCompany == vintPKCompany
                                                && d.dtmMonthStartDate < dtmDateInPeriod
                                                && d.dtmMonthEndDate >= dtmDateInPeriod
                                          select d).FirstOrDefault();
                        if (drFound == null)
                        {
                            blnRes = false;
                            return blnRes;
                        }
                        dtmPayslipDate = drFound.dtmPayDate;
                        // The hour and minute of the input date are carried onto the pay date, so
                        // 15:30 on the input gives the pay date at 15:30. Seconds are dropped.
                        dtmPayslipDate = dtmPayslipDate.AddHours(dtmDateInPeriod.Hour);
                        dtmPayslipDate = dtmPayslipDate.AddMinutes(dtmDateInPeriod.Minute);
                    }
                }
            }
            catch (SqlException)
            {
                blnRes = false;
                throw;
            }
            catch (Exception)
            {
                blnRes = false;
                throw;
            }

            return blnRes;
        }

        public bool GetCompanyMonthByCompanyMonthNumber(
            ref dstCompanyMonth.tblCompanyMonthDataTable rdtCompanyMonth,
            int vlngFKCompany, int vlngCompanyMonth)
        {
            bool blnRes = true;
            clsDALCompanyMonth objDALCompanyMonth = new clsDALCompanyMonth();

            try
            {
                blnRes = objDALCompanyMonth.SelectByFKCompanyMonthNumber(vlngFKCompany, vlngCompanyMonth
                                                                                , ref rdtCompanyMonth);
            }
            catch (SqlException)
            {
                blnRes = false;
                throw;
            }
            catch (Exception)
            {
                blnRes = false;
                throw;
            }

            return blnRes;
        }

        /// <summary>
        /// gets the last valid pay date of the company month number 
        /// arrived at by minussing vintPayPeriod by 1
        /// </summary>
        public bool GetPayslipDateForPreviousMonthFromPayPeriod(int vlngPKCompany,
            int vintPayPeriod, PayFrequency venmPayFrequency,
            ref DateTime rdtmPayslipDate)
        {
            bool blnRes = true;

            //at the start of tax year, pay period would be 1
            //but nothing would yet exist in the tblCompanyMonth for that pay period.
            //so, set the date to the date a month earlier.

            //the date returned should be the date in company month that
            //is less than but in the same year as the passed in pay period.
            //if that does not exist then it should come from the earlier year

            //for example, if company month is 7, then
            //check for 6. if 6 does not exist
            //check for 5. and so on....          

            try
            {
                int intCompanyMonth;
                clsCompanyMonth objCompanyMonth = new clsCompanyMonth();
                dstCompanyMonth.tblCompanyMonthDataTable dtCompanyMonth = new dstCompanyMonth.tblCompanyMonthDataTable();
                dstCompanyMonth.tblCompanyMonthRow dr;

                clsEnumConversion objEnumConversion = new clsEnumConversion();
                int intIncrement = 0;

                // For any period other than 1, only the single month numbered one lower is read.
                // The earlier months described above are not searched.
                intCompanyMonth = vintPayPeriod - 1;

                // An unsupported frequency only sets the result to false. The lookups below still
                // run and can still overwrite rdtmPayslipDate, but the false result is kept unless
                // a later branch also fails.
                if (venmPayFrequency != PayFrequency.Monthly &&
                     venmPayFrequency != PayFrequency.Weekly &&
                    venmPayFrequency != PayFrequency.Daily &&
                    venmPayFrequency != PayFrequency.Hourly)
                {
                    //only these 4 supported
                    blnRes = false;
                }

                // Pay period 1 has no earlier month to look up. Its own row is read and its pay
                // date is moved back by the frequency's increment, counted in months. For example,
                // an increment of 1 turns a pay date in month 1 into the same day one month
                // earlier.
                if (vintPayPeriod == 1)
                {
                    //this should never happen since 
                    //the very first month in this equation 
                    //is in next year. the implementation both this
                    //method and GetPayslipDateFromDateWithinPeriod
                    //is flawed w.r.t the way the job owner's ees plan
                    //pay

                    //the pay period 1 is populated the previoius year.
                    //so first development/compilation time this method is called
                    //with the parameter "1"
                    //it ends up raising an exception which is not handled since
                    //this method is a method that returns back, instaed of a 
                    //proper function

                    //pay problems as they might be, the step below will still
                    //retreive a valid, previous months' pay date
                    //and that is valid in the UI also

                    if (objEnumConversion.GetIncrementFromPayFrequencyEnum(venmPayFrequency, ref intIncrement))
                    {
                        if (objCompanyMonth.GetCompanyMonthByCompanyMonthNumber(ref dtCompanyMonth,
                            vlngPKCompany, vintPayPeriod))
                        {
                            // Only the first returned row is used. If the lookup succeeds but
                            // returns no rows, Rows[0] throws.
                            dr = (dstCompanyMonth.tblCompanyMonthRow)dtCompanyMonth.Rows[0];
                            rdtmPayslipDate = dr.dtmPayDate;
                            
                            // AddMonths adds forward, so the increment is negated to step back in
                            // time.
                            intIncrement = intIncrement * -1;
                            
                            rdtmPayslipDate = rdtmPayslipDate.AddMonths(intIncrement);
                        }
                        else
                        {
                            blnRes = false;
                        }
                    }
                    else
                    {
                        blnRes = false;
                    }
                }
                else
                {
                    if (objCompanyMonth.GetCompanyMonthByCompanyMonthNumber(ref dtCompanyMonth,
                        vlngPKCompany, intCompanyMonth))
                    {
                        // Only the first returned row is used. If the lookup succeeds but returns
                        // no rows, Rows[0] throws.
                        dr = (dstCompanyMonth.tblCompanyMonthRow)dtCompanyMonth.Rows[0];
                        rdtmPayslipDate = dr.dtmPayDate;
                    }
                    else
                    {
                        blnRes = false;
                    }
                }
            }
            catch (Exception Ex)
            {
                // Rethrowing with "throw Ex" resets the stack trace to this method.
                throw Ex;
            }

            return blnRes;
        }

        public bool GetNextCompanyMonthRowByDate(int vintFKCompany, DateTime vdtmDate,
            ref dstCompanyMonth.tblCompanyMonthDataTable rdtCompanyMonth)
        {
            bool blnRes = true;
            clsDALCompanyMonth objDALCompanyMonth = new clsDALCompanyMonth();
            try
            {
                blnRes = objDALCompanyMonth.SelectNextByFKCompanyAndDate(vintFKCompany, vdtmDate, ref rdtCompanyMonth);
            }
            catch (SqlException Ex)
            {
                blnRes = false;
                throw Ex;
            }
            catch (Exception Ex)
            {
                blnRes = false;
                throw Ex;
            }

            return blnRes;
        }

        public bool GetLastCompanyMonthRowByDate(int vintFKCompany, DateTime vdtmDate,
            ref dstCompanyMonth.tblCompanyMonthDataTable rdtCompanyMonth)
        {
            bool blnRes = true;
            clsDALCompanyMonth objDALCompanyMonth = new clsDALCompanyMonth();
            try
            {
                blnRes = objDALCompanyMonth.SelectLastByFKCompanyAndDate(vintFKCompany, vdtmDate, ref rdtCompanyMonth);
            }
            catch (SqlException Ex)
            {
                blnRes = false;
                throw Ex;
            }
            catch (Exception Ex)
            {
                blnRes = false;
                throw Ex;
            }

            return blnRes;
        }

        public bool GetCompanyMonthRow(int vintPK,
            ref dstCompanyMonth.tblCompanyMonthDataTable rdtCompanyMonth)
        {
            bool blnRes = true;
            clsDALCompanyMonth objDALCompanyMonth = new clsDALCompanyMonth();
            try
            {
                blnRes = objDALCompanyMonth.SelectRow(vintPK, ref rdtCompanyMonth);
            }
            catch (SqlException Ex)
            {
                blnRes = false;
                throw Ex;
            }
            catch (Exception Ex)
            {
                blnRes = false;
                throw Ex;
            }

            return blnRes;
        }

        public bool GetCompanyMonthRows(ref dstCompanyMonth.tblCompanyMonthDataTable rdtCompanyMonth)
        {
            bool blnRes = true;
            clsDALCompanyMonth objDALCompanyMonth = new clsDALCompanyMonth();
            try
            {
                blnRes = objDALCompanyMonth.SelectRows(ref rdtCompanyMonth);
            }
            catch (SqlException Ex)
            {
                blnRes = false;
                throw Ex;
            }
            catch (Exception Ex)
            {
                blnRes = false;
                throw Ex;
            }

            return blnRes;
        }

        public bool DeleteCompanyMonthRow(int vintPK)
        {
            bool blnRes = true;
            clsDALCompanyMonth objDALCompanyMonth = new clsDALCompanyMonth();
            try
            {
                blnRes = objDALCompanyMonth.DeleteRow(vintPK);
            }
            catch (SqlException Ex)
            {
                blnRes = false;
                throw Ex;
            }
            catch (Exception Ex)
            {
                blnRes = false;
                throw Ex;
            }

            return blnRes;
        }

        public bool DeleteCompanyMonthRows()
        {
            bool blnRes = true;
            clsDALCompanyMonth objDALCompanyMonth = new clsDALCompanyMonth();
            try
            {
                // This deletes through DeleteRows with no company key.
                blnRes = objDALCompanyMonth.DeleteRows();
            }
            catch (SqlException Ex)
            {
                blnRes = false;
                throw Ex;
            }
            catch (Exception Ex)
            {
                blnRes = false;
                throw Ex;
            }

            return blnRes;
        }

        public bool InsertRow(dstCompanyMonth.tblCompanyMonthRow vdrCompanyMonth,
                    ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRes = true;
            clsDALCompanyMonth objDALCompanyMonth = new clsDALCompanyMonth();
            clsCompanyMonthValidate objCompanyMonthValidate = new clsCompanyMonthValidate();

           try
            { 
                // The row is validated before insert. Failed rules are returned in rlsBLLMessage
                // and nothing is written.
                if (objCompanyMonthValidate.ValidateCompanyMonth(vdrCompanyMonth, ref rlsBLLMessage))
                {
                    blnRes = objDALCompanyMonth.InsertRow(vdrCompanyMonth, ref rintPKRowJustInserted);
                }
                else
                {
                    //in this version, the business layer returns the invalid buisiness rule messages
                    blnRes = false;
                }
            }
            catch (SqlException Ex)
            {
                blnRes = false;
                throw Ex;
            }
            catch (Exception Ex)
            {
                blnRes = false;
                throw Ex;
            }

            return blnRes;
        }

        public bool InsertRow(dstCompanyMonth.tblCompanyMonthRow vdrCompanyMonth,
            ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRes = true;
            clsDALCompanyMonth objDALCompanyMonth = new clsDALCompanyMonth();
            clsCompanyMonthValidate objCompanyMonthValidate = new clsCompanyMonthValidate();

           try
            { 
                // This is the same validation gate as the overload without a transaction. Only the
                // database write uses the caller's transaction.
                if (objCompanyMonthValidate.ValidateCompanyMonth(vdrCompanyMonth, ref rlsBLLMessage))
                {
                    blnRes = objDALCompanyMonth.InsertRow(vdrCompanyMonth, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    //in this version, the business layer returns the invalid buisiness rule messages
                    blnRes = false;
                }
            }
            catch (SqlException Ex)
            {
                blnRes = false;
                throw Ex;
            }
            catch (Exception Ex)
            {
                blnRes = false;
                throw Ex;
            }

            return blnRes;
        }


        public bool UpdateRow(dstCompanyMonth.tblCompanyMonthRow vdrCompanyMonth,
                    ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRes = true;
            clsDALCompanyMonth objDALCompanyMonth = new clsDALCompanyMonth();
            clsCompanyMonthValidate objCompanyMonthValidate = new clsCompanyMonthValidate();
            try
            {  
                // The row is validated before update. Failed rules are returned in rlsBLLMessage
                // and nothing is written.
                if (objCompanyMonthValidate.ValidateCompanyMonth(vdrCompanyMonth, ref rlsBLLMessage))
                {
                    blnRes = objDALCompanyMonth.UpdateRow(vdrCompanyMonth);
                }
                else
                {
                    //in this version, the business layer returns the invalid buisiness rule messages
                    blnRes = false;
                }
            }
            catch (SqlException Ex)
            {
                blnRes = false;
                throw Ex;
            }
            catch (Exception Ex)
            {
                blnRes = false;
                throw Ex;
            }

            return blnRes;
        }

         public bool UpdateRow(dstCompanyMonth.tblCompanyMonthRow vdrCompanyMonth,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRes = true;
            clsDALCompanyMonth objDALCompanyMonth = new clsDALCompanyMonth();
            clsCompanyMonthValidate objCompanyMonthValidate = new clsCompanyMonthValidate();
            try
            {
                // This is the same validation gate as the overload without a transaction. Only the
                // database write uses the caller's transaction.
                if (objCompanyMonthValidate.ValidateCompanyMonth(vdrCompanyMonth, ref rlsBLLMessage))
                {
                    blnRes = objDALCompanyMonth.UpdateRow(vdrCompanyMonth, ref rcnn, ref rtrn);
                }
                else
                {
                    //in this version, the business layer returns the invalid buisiness rule messages
                    blnRes = false;
                }
            }
            catch (SqlException Ex)
            {
                blnRes = false;
                throw Ex;
            }
            catch (Exception Ex)
            {
                blnRes = false;
                throw Ex;
            }

            return blnRes;
        }      

        public bool SaveRow(dstCompanyMonth.tblCompanyMonthRow vdrCompanyMonth,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRes = true;
            clsDALCompanyMonth objDALCompanyMonth = new clsDALCompanyMonth();

            try
            {
                // A positive key means the row already exists and is updated. Otherwise it is
                // inserted and the new key is returned through rintPKRowJustInserted. Unlike
                // InsertRow and UpdateRow, this path does not validate the row and does not add to
                // rlsBLLMessage.
                if (vdrCompanyMonth.lngPKCompanyMonth > 0)
                {
                    blnRes = objDALCompanyMonth.UpdateRow(vdrCompanyMonth);
                }
                else
                {
                    blnRes = objDALCompanyMonth.InsertRow(vdrCompanyMonth, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException Ex)
            {
                blnRes = false;
                throw Ex;
            }
            catch (Exception Ex)
            {
                blnRes = false;
                throw Ex;
            }

            return blnRes;
        }

        public bool SaveRow(dstCompanyMonth.tblCompanyMonthRow vdrCompanyMonth, 
            ref int rintPKRowJustInserted, 
            ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRes = true;
            clsDALCompanyMonth objDALCompanyMonth = new clsDALCompanyMonth();

            try
            {
                // This follows the same insert-or-update rule as the overload without a
                // transaction, but runs on the caller's connection and transaction. No validation
                // is done here.
                if (vdrCompanyMonth.lngPKCompanyMonth > 0)
                {
                    blnRes = objDALCompanyMonth.UpdateRow(vdrCompanyMonth, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRes = objDALCompanyMonth.InsertRow(vdrCompanyMonth, ref rintPKRowJustInserted, 
                                ref rcnn, ref rtrn);
                }
            }
            catch (SqlException Ex)
            {
                blnRes = false;
                throw Ex;
            }
            catch (Exception Ex)
            {
                blnRes = false;
                throw Ex;
            }

            return blnRes;
        }

        public bool GetRowsByFKCompany(int vintFK,
            ref dstCompanyMonth.tblCompanyMonthDataTable rdtCompanyMonth)
        {
            bool blnRes = true;
            clsDALCompanyMonth objDALCompanyMonth = new clsDALCompanyMonth();
            try
            {
                blnRes = objDALCompanyMonth.SelectByFKCompany(vintFK, ref rdtCompanyMonth);
            }
            catch (SqlException Ex)
            {
                blnRes = false;
                throw Ex;
            }
            catch (Exception Ex)
            {
                blnRes = false;
                throw Ex;
            }

            return blnRes;
        }

        public bool DeleteRowsByFKCompany(int vintFK)
        {
            bool blnRes = true;
            clsDALCompanyMonth objDALCompanyMonth = new clsDALCompanyMonth();
            try
            {
                // This removes every company month row for the given company, for example before
                // the months are created again.
                blnRes = objDALCompanyMonth.DeleteByFKCompany(vintFK);
            }
            catch (SqlException Ex)
            {
                blnRes = false;
                throw Ex;
            }
            catch (Exception Ex)
            {
                blnRes = false;
                throw Ex;
            }

            return blnRes;
        }
    }
}
