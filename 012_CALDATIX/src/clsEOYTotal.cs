/*
 * Business-layer wrapper for EOY total rows. Each public method creates a fresh
 * BELNETIX.clsDALEOYTotal and forwards to it, returning that call's boolean; the three totals
 * queries create a CALDATIX.clsCompany instead. Insert and update first hand the row and the
 * caller's message list to clsEOYTotalValidate, and reach the database only when it returns true,
 * while SaveRow picks insert or update from the primary key without validating. Overloads that
 * take a connection and transaction by ref pass them straight to the data layer, so the caller
 * owns opening, committing and rolling back. Exceptions are rethrown rather than turned into a
 * false result.
 */
using System;
using System.Collections.Generic;
using BELNETIX;

namespace CALDATIX
{
    /// <summary>
    /// Declares no fields, so an instance keeps no state between calls and a new one can be created
    /// for each call, as CreateDefaultEOYTotalRowsForCompany does for itself.
    /// </summary>
    public class clsEOYTotal
    {
        #region public Methods

        /// <summary>
        /// Seeds a company with one default row per month number inside the caller's connection and
        /// transaction. Each row is a new typed row that is never added to the local table. Only
        /// lngFKCompany and lngMonthNumber are set; every other column keeps the typed table's
        /// default. Each row is saved through the validating transactional InsertRow.
        /// </summary>
        public bool CreateDefaultEOYTotalRowsForCompany(int vintPKCompany, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrnCompany)
        {
            bool blnReturn = true;

            clsEOYTotal objEOYTotal = new clsEOYTotal();
            BELNETIX.dstEOYTotal.tblEOYTotalDataTable dt = new BELNETIX.dstEOYTotal.tblEOYTotalDataTable();
            BELNETIX.dstEOYTotal.tblEOYTotalRow drEOYTotal;

            // Receives each new key but is overwritten on the next pass, so the keys of the
            // created rows are not returned to the caller.
            int intPK = 0;

            try
            {
                //insert default values

                for (int intMonthNumber = 0; intMonthNumber <= 12; intMonthNumber++)
                {
                    // The loop bound is inclusive, so it runs 13 times and writes month numbers 0,
                    // 1, …, 12 for the company.
                    drEOYTotal = (BELNETIX.dstEOYTotal.tblEOYTotalRow)dt.NewRow();

                    drEOYTotal.lngFKCompany = vintPKCompany;

                    drEOYTotal.lngMonthNumber = intMonthNumber;

                    // blnReturn is replaced on every pass, so the value returned reflects only the
                    // month 12 insert. A false from an earlier month neither stops the loop nor
                    // shows in the result.
                    blnReturn = objEOYTotal.InsertRow(drEOYTotal, ref intPK, ref rlsBLLMessage, ref rcnn, ref rtrnCompany);
                }
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                // The exception is rethrown with throw; so the method ends by exception rather
                // than by returning. Rows already inserted stay in the caller's transaction for
                // the caller to commit or roll back.
                blnReturn = false;

                throw;
            }
            catch (Exception exc)
            {
                blnReturn = false;

                throw;
            }
            finally
            {
            }

            return blnReturn;
        }

        /// <summary>
        /// Fills the caller's table, passed by ref, with the company's rows for one month value by
        /// calling the data layer's SelectByFKCompanyAndMonthNumber. It returns that call's boolean
        /// unchanged.
        /// </summary>
        public Boolean GetRowsByFKCompanyAndMonthNumber(int vintFK, int vintMonthPeriod, ref BELNETIX.dstEOYTotal.tblEOYTotalDataTable rdtEOYTotal)
        {
            bool blnReturn = true;

            BELNETIX.clsDALEOYTotal objEOYTotal = new BELNETIX.clsDALEOYTotal();

            try
            {
                blnReturn = objEOYTotal.SelectByFKCompanyAndMonthNumber(vintFK, vintMonthPeriod, ref rdtEOYTotal);
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnReturn = false;

                // Rethrows the caught exception object to the caller, so a database failure
                // surfaces as an exception, not as a false return.
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;

                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// Runs a data-layer update keyed only by the user key, with no connection or transaction
        /// from the caller. The number of rows changed comes back through rintRecordsUpdated as the
        /// data layer reports it.
        /// </summary>
        public bool ExecuteUpdateEmploymentAllowanceToZeroWhereUnsettingSubmittedInEPS(int vintFKUser, ref int rintRecordsUpdated)
        {
            bool blnReturn = true;

            BELNETIX.clsDALEOYTotal objEOYTotal = new BELNETIX.clsDALEOYTotal();

            try
            {
                blnReturn = objEOYTotal.UpdateEmploymentAllowanceToZeroWhereUnsettingSubmittedInEPS(vintFKUser, ref rintRecordsUpdated);
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnReturn = false;

                throw;
            }
            catch (Exception exc)
            {
                blnReturn = false;

                throw;
            }

            return blnReturn;
        }

        /// <summary>
        /// Has the same shape as the employment allowance update above, but forwards to the data
        /// layer's calculated IR returns update. The affected-row count again arrives through the
        /// ref parameter.
        /// </summary>
        public bool ExecuteUpdateCalculatedIRReturnsToZeroWhereUnsettingSubmittedInEPS(int vintFKUser, ref int rintRecordsUpdated)
        {
            bool blnReturn = true;

            BELNETIX.clsDALEOYTotal objEOYTotal = new BELNETIX.clsDALEOYTotal();

            try
            {
                blnReturn = objEOYTotal.UpdateCalculatedIRReturnsToZeroWhereUnsettingSubmittedInEPS(vintFKUser, ref rintRecordsUpdated);
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnReturn = false;

                throw;
            }
            catch (Exception exc)
            {
                blnReturn = false;

                throw;
            }

            return blnReturn;
        }

        /// <summary>
        /// Forwards the period first and the company key second, in the data layer's parameter
        /// order. Both are int, so swapping them at a call site would still compile.
        /// </summary>
        public bool ExecuteUpdateClearEmploymentAllowanceForProceedingPeriods(int vlngPeriod, int vlngFKCompany, ref int rintRecordsUpdated)
        {
            bool blnReturn = true;
            BELNETIX.clsDALEOYTotal objEOYTotal = new BELNETIX.clsDALEOYTotal();
            try
            {
                blnReturn = objEOYTotal.UpdateClearEmploymentAllowanceForProceedingPeriods(vlngPeriod, vlngFKCompany, ref rintRecordsUpdated);
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnReturn = false;

                throw;
            }
            catch (Exception exc)
            {
                blnReturn = false;

                throw;
            }

            return blnReturn;
        }

        /// <summary>
        /// Delegates to clsCompany rather than to the EOY data layer. The selection object is
        /// passed through unchanged, and the caller's typed table is filled by ref.
        /// </summary>
        public bool GetIRPaymentsTotalsUsingtblSelectionKey(ref  BELNETIX.dstxSelectIRPaymentsTotalsUsingtblSelectionKey.spxSelectIRPaymentsTotalsUsingtblSelectionKeyDataTable rdtSelectSubContractorTotalsUsingtblSelectionKey, DraleRix.Payroll.clsSelectionIRRemittance vobjSelection)
        {
            bool blnReturn = true;

            CALDATIX.clsCompany objCompany = new CALDATIX.clsCompany();

            try
            {
                blnReturn = objCompany.GetIRPaymentsTotalsUsingtblSelectionKey(ref rdtSelectSubContractorTotalsUsingtblSelectionKey, vobjSelection);
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnReturn = false;

                throw;
            }
            catch (Exception exc)
            {
                blnReturn = false;

                throw;
            }

            return blnReturn;
        }

        /// <summary>
        /// Also goes through clsCompany, passing start period, end period and user key in that
        /// order. All three are int, so argument order is not checked by the compiler.
        /// </summary>
        public bool GetSubContractorTotalsUsingtblSelectionKey(ref  BELNETIX.dstxSelectSubContractorTotalsUsingtblSelectionKey.spxSelectSubContractorTotalsUsingtblSelectionKeyDataTable rdtSelectSubContractorTotalsUsingtblSelectionKey, int vintStartPeriod, int vintEndPeriod, int vintFKUser)
        {
            bool blnReturn = true;

            CALDATIX.clsCompany objCompany = new CALDATIX.clsCompany();

            try
            {
                blnReturn = objCompany.GetSubContractorTotalsUsingtblSelectionKey(ref rdtSelectSubContractorTotalsUsingtblSelectionKey, vintStartPeriod, vintEndPeriod, vintFKUser);
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnReturn = false;

                throw;
            }
            catch (Exception exc)
            {
                blnReturn = false;

                throw;
            }

            return blnReturn;
        }

        /// <summary>
        /// The period range and user key are forwarded unchanged to clsCompany, which fills the
        /// caller's employment allowance totals table by ref.
        /// </summary>
        public bool GetEmploymentAllowanceTotals(ref  BELNETIX.dstxSelectEmploymentAllowanceTotals.spxSelectEmploymentAllowanceTotalsDataTable rdtEmploymentAllowanceTotals, int vintStartPeriod, int vintEndPeriod, int vintFKUser)
        {
            bool blnReturn = true;

            CALDATIX.clsCompany objCompany = new CALDATIX.clsCompany();

            try
            {
                blnReturn = objCompany.GetEmploymentAllowanceTotals(ref rdtEmploymentAllowanceTotals, vintStartPeriod, vintEndPeriod,  vintFKUser);
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnReturn = false;

                throw;
            }
            catch (Exception exc)
            {
                blnReturn = false;

                throw;
            }

            return blnReturn;
        }

        /// <summary>
        /// Loads the row with the given primary key into the caller's table through the data
        /// layer's SelectRow, outside any transaction.
        /// </summary>
        public Boolean GetEOYTotalRow(int vintPK, ref BELNETIX.dstEOYTotal.tblEOYTotalDataTable rdtEOYTotal)
        {
            bool blnReturn = true;

            BELNETIX.clsDALEOYTotal objEOYTotal = new BELNETIX.clsDALEOYTotal();

            try
            {
                blnReturn = objEOYTotal.SelectRow(vintPK, ref rdtEOYTotal);
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnReturn = false;

                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;

                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// Calls the data layer's SelectRows with no key or company argument, so nothing in this
        /// method narrows the result to one company.
        /// </summary>
        public Boolean GetEOYTotalRows(ref BELNETIX.dstEOYTotal.tblEOYTotalDataTable rdtEOYTotal)
        {
            bool blnReturn = true;

            BELNETIX.clsDALEOYTotal objEOYTotal = new BELNETIX.clsDALEOYTotal();

            try
            {
                blnReturn = objEOYTotal.SelectRows(ref rdtEOYTotal);
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnReturn = false;

                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;

                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// Deletes by primary key through the data layer without a caller transaction, so the
        /// delete cannot be rolled back together with other work.
        /// </summary>
        public bool DeleteEOYTotalRow(int vintPK)
        {
            bool blnReturn = true;

            BELNETIX.clsDALEOYTotal objEOYTotal = new BELNETIX.clsDALEOYTotal();

            try
            {
                blnReturn = objEOYTotal.DeleteRow(vintPK);
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnReturn = false;

                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;

                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// Takes no key, company or other filter argument. To remove a single company's rows, use
        /// DeleteRowsByFKCompany instead.
        /// </summary>
        public bool DeleteEOYTotalRows()
        {
            bool blnReturn = true;

            BELNETIX.clsDALEOYTotal objEOYTotal = new BELNETIX.clsDALEOYTotal();

            try
            {
                blnReturn = objEOYTotal.DeleteRows( );
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnReturn = false;

                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;

                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// Validates first: clsEOYTotalValidate receives the row and the caller's message list.
        /// Only when it returns true is the row inserted, without a transaction. When it returns
        /// false, nothing is written and false is returned.
        /// </summary>
        public bool InsertRow(BELNETIX.dstEOYTotal.tblEOYTotalRow vdrEOYTotal, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;

            BELNETIX.clsDALEOYTotal objEOYTotal = new BELNETIX.clsDALEOYTotal();
            CALDATIX.clsEOYTotalValidate objEOYTotalValidate = new clsEOYTotalValidate();

            try
            {
                if (objEOYTotalValidate.ValidateEOYTotal(vdrEOYTotal, ref rlsBLLMessage))
                {
                    blnReturn = objEOYTotal.InsertRow(vdrEOYTotal, ref rintPKRowJustInserted);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnReturn = false;

                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;

                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// Transactional insert with the same validation step. The caller's connection and
        /// transaction go by ref to the data layer, so the insert commits or rolls back with the
        /// caller's other work.
        /// </summary>
        public bool InsertRow(BELNETIX.dstEOYTotal.tblEOYTotalRow vdrEOYTotal, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnReturn = true;

            BELNETIX.clsDALEOYTotal objEOYTotal = new BELNETIX.clsDALEOYTotal();
            CALDATIX.clsEOYTotalValidate objEOYTotalValidate = new clsEOYTotalValidate();

            try
            {
                if (objEOYTotalValidate.ValidateEOYTotal(vdrEOYTotal, ref rlsBLLMessage))
                {
                    blnReturn = objEOYTotal.InsertRow(vdrEOYTotal, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnReturn = false;

                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;

                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// Validates before updating, and the row's own key identifies the record to change. A
        /// failed validation returns false with no database call.
        /// </summary>
        public bool UpdateRow(BELNETIX.dstEOYTotal.tblEOYTotalRow vdrEOYTotal, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;

            BELNETIX.clsDALEOYTotal objEOYTotal = new BELNETIX.clsDALEOYTotal();
            CALDATIX.clsEOYTotalValidate objEOYTotalValidate = new clsEOYTotalValidate();

            try
            {
                if (objEOYTotalValidate.ValidateEOYTotal(vdrEOYTotal, ref rlsBLLMessage))
                {
                    blnReturn = objEOYTotal.UpdateRow(vdrEOYTotal);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnReturn = false;

                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;

                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// Transactional update with the same validation as the non-transactional UpdateRow.
        /// Connection and transaction are handed to the data layer as given.
        /// </summary>
        public bool UpdateRow(BELNETIX.dstEOYTotal.tblEOYTotalRow vdrEOYTotal, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnReturn = true;

            BELNETIX.clsDALEOYTotal objEOYTotal = new BELNETIX.clsDALEOYTotal();
            CALDATIX.clsEOYTotalValidate objEOYTotalValidate = new clsEOYTotalValidate();

            try
            {
                if (objEOYTotalValidate.ValidateEOYTotal(vdrEOYTotal, ref rlsBLLMessage))
                {
                    blnReturn = objEOYTotal.UpdateRow(vdrEOYTotal, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnReturn = false;

                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;

                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// Chooses the operation from the row's key. For example, lngPKEOYTotal 15 is sent to
        /// UpdateRow, while 0 or a negative key is sent to InsertRow. Unlike InsertRow and
        /// UpdateRow it calls no validator. On the update path, rintPKRowJustInserted keeps
        /// whatever value the caller passed in.
        /// </summary>
        public bool SaveRow(BELNETIX.dstEOYTotal.tblEOYTotalRow vdrEOYTotal, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;

            BELNETIX.clsDALEOYTotal objEOYTotal = new BELNETIX.clsDALEOYTotal();

            try
            {
                if (vdrEOYTotal.lngPKEOYTotal > 0)
                {
                    blnReturn = objEOYTotal.UpdateRow(vdrEOYTotal);
                }
                else
                {
                    blnReturn = objEOYTotal.InsertRow(vdrEOYTotal, ref rintPKRowJustInserted);
                }
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnReturn = false;

                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;

                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// Transactional SaveRow with the same key test. The caller's connection and transaction
        /// flow to whichever data-layer call the test selects.
        /// </summary>
        public bool SaveRow(BELNETIX.dstEOYTotal.tblEOYTotalRow vdrEOYTotal, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnReturn = true;

            BELNETIX.clsDALEOYTotal objEOYTotal = new BELNETIX.clsDALEOYTotal();

            try
            {
                if (vdrEOYTotal.lngPKEOYTotal > 0)
                {
                    blnReturn = objEOYTotal.UpdateRow(vdrEOYTotal, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = objEOYTotal.InsertRow(vdrEOYTotal, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnReturn = false;

                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;

                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// Fills the caller's table with the rows whose company key matches vintFK, using the data
        /// layer's SelectByFKCompany.
        /// </summary>
        public bool GetRowsByFKCompany(int vintFK, ref BELNETIX.dstEOYTotal.tblEOYTotalDataTable rdtEOYTotal)
        {
            bool blnReturn = true;

            BELNETIX.clsDALEOYTotal objEOYTotal = new BELNETIX.clsDALEOYTotal();

            try
            {
                blnReturn = objEOYTotal.SelectByFKCompany(vintFK, ref rdtEOYTotal);
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnReturn = false;

                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;

                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// Same pattern as GetRowsByFKCompany, but matching on the RTI log key through
        /// SelectByFKRTILog.
        /// </summary>
        public bool GetRowsByFKRTILog(int vintFK, ref BELNETIX.dstEOYTotal.tblEOYTotalDataTable rdtEOYTotal)
        {
            bool blnReturn = true;

            BELNETIX.clsDALEOYTotal objEOYTotal = new BELNETIX.clsDALEOYTotal();

            try
            {
                blnReturn = objEOYTotal.SelectByFKRTILog(vintFK, ref rdtEOYTotal);
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnReturn = false;

                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;

                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// Deletes every row for the company through the data layer, with no caller transaction.
        /// This includes the month 0 to 12 rows that CreateDefaultEOYTotalRowsForCompany creates.
        /// </summary>
        public bool DeleteRowsByFKCompany(int vintFK)
        {
            bool blnReturn = true;

            BELNETIX.clsDALEOYTotal objEOYTotal = new BELNETIX.clsDALEOYTotal();

            try
            {
                blnReturn = objEOYTotal.DeleteByFKCompany(vintFK);
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnReturn = false;

                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;

                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// Deletes by RTI log key through the data layer's DeleteByFKRTILog and returns its boolean
        /// unchanged.
        /// </summary>
        public bool DeleteRowsByFKRTILog(int vintFK)
        {
            bool blnReturn = true;

            BELNETIX.clsDALEOYTotal objEOYTotal = new BELNETIX.clsDALEOYTotal();

            try
            {
                blnReturn = objEOYTotal.DeleteByFKRTILog(vintFK);
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnReturn = false;

                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;

                throw exc;
            }

            return blnReturn;
        }

        #endregion public Methods
    }
}
