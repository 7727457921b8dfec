/*
 * Business-layer wrapper around clsDALPrinterReport for rows of dstPrinterReport.tblPrinterReport.
 * Each public method creates a fresh data-layer object, forwards one call and returns the bool
 * that call gives back. InsertRow and UpdateRow first run clsPrinterReportValidate, which can stop
 * the write. SaveRow picks update or insert from the row's key and skips that check. Overloads
 * that take a SqlConnection and SqlTransaction pass them through, so the write joins the caller's
 * transaction, which nothing here commits or rolls back. Caught exceptions are thrown again, so
 * they reach the caller as exceptions and never as a false return.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using BELNETIX; 


namespace CALDATIX
{
    /// <summary>
    /// Has no fields, so instances keep no state between calls and the methods can be called in any
    /// order; each call works with its own new clsDALPrinterReport.
    /// </summary>
    public class clsPrinterReport
    {


        /// <summary>
        /// Reads the row whose primary key is vintPK into rdtPrinterReport. The table is passed by
        /// ref, so the caller sees whatever table the data layer leaves in it, and the data layer's
        /// bool is returned unchanged.
        /// </summary>
        public bool GetPrinterReportRow(int vintPK, ref dstPrinterReport.tblPrinterReportDataTable rdtPrinterReport)
        {
            bool blnSuccessfull = true;
            clsDALPrinterReport
                ocldalPrinterReport = new clsDALPrinterReport(); 
            try
            {
                blnSuccessfull = ocldalPrinterReport.SelectRow(vintPK, ref rdtPrinterReport);
            }
            catch (SqlException SQLex) 
            {
                blnSuccessfull = false;
                // Rethrowing means a SQL error never becomes a false return; callers must handle
                // the exception themselves.
                throw SQLex; 
            }
            catch (Exception ex)
            {
                blnSuccessfull = false; 
                // The data-layer object is built before the try, so a failure while constructing
                // it skips these handlers and propagates directly.
                throw ex; 
            }
            return blnSuccessfull;
        }

        /// <summary>
        /// Calls SelectRows with no key or filter argument, using the same by-ref table handoff and
        /// rethrow behaviour as the single-row read.
        /// </summary>
        public bool GetPrinterReportRows(ref dstPrinterReport.tblPrinterReportDataTable rdtPrinterReport)
        {
            bool blnSuccessfull = true;

            clsDALPrinterReport
                ocldalPrinterReport = new clsDALPrinterReport(); 
            try
            {
                blnSuccessfull = ocldalPrinterReport.SelectRows(ref rdtPrinterReport);
            }
            catch (SqlException SQLex)
            {
                blnSuccessfull = false; 
                 throw SQLex; 
            }
            catch (Exception ex)
            {
                blnSuccessfull = false; 
                throw ex; 
            }
            return blnSuccessfull;
        }
        
        /// <summary>
        /// Removes the row keyed by vintPK. No validation or existence check runs here, so a key
        /// that matches nothing yields whatever bool the data layer reports.
        /// </summary>
        public bool DeletePrinterReportRow(int vintPK)
        {
            bool
                blnSuccessfull = true;
            clsDALPrinterReport 
                ocldalPrinterReport = new clsDALPrinterReport(); 
            try
            {

                blnSuccessfull = ocldalPrinterReport.DeleteRow(vintPK);
            }
            catch (SqlException SQLex)
            {
                blnSuccessfull = false; 
                throw SQLex; 
            }
            catch (Exception ex)
            {
                blnSuccessfull = false; 
                throw ex; 
            }
            return blnSuccessfull;
        }

        /// <summary>
        /// Calls DeleteRows with no argument, so unlike the keyed and foreign-key deletes, nothing
        /// here passes a value to narrow the delete.
        /// </summary>
        public bool DeletePrinterReportRows()
        {
            bool
                blnSuccessfull = true;
            clsDALPrinterReport
                ocldalPrinterReport = new clsDALPrinterReport(); 
            try
            {
                blnSuccessfull = ocldalPrinterReport.DeleteRows();
            }
            catch (SqlException SQLex)
            {
                blnSuccessfull = false; 
                throw SQLex; 
            }
            catch (Exception ex)
            {
                blnSuccessfull = false; 
                throw ex; 
            }
            return blnSuccessfull;
        }


        /// <summary>
        /// Validates, then inserts outside any caller transaction. When validation rejects the row,
        /// the data layer is never called and false is returned. In that case rintPKRowJustInserted
        /// keeps the caller's value, because only the insert call receives it.
        /// </summary>
        public bool InsertRow(dstPrinterReport.tblPrinterReportRow vdrPrinterReport, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool
                blnSuccessfull = true;

            clsDALPrinterReport
                ocldalPrinterReport = new clsDALPrinterReport();
            // Created per call and given rlsBLLMessage by ref, so the caller reads back whatever
            // list the validator leaves.
            clsPrinterReportValidate
                oclsPrinterReportValidate = new clsPrinterReportValidate(); 

            try
            {
                // Validation must come first: if it returns false the write is skipped entirely,
                // so the caller should inspect rlsBLLMessage to learn why false came back.
                if (oclsPrinterReportValidate.ValidatePrinterReport(vdrPrinterReport, ref rlsBLLMessage))
                {
                    blnSuccessfull = ocldalPrinterReport.InsertRow(vdrPrinterReport, ref rintPKRowJustInserted);
                }
                else
                {
                    // A rejected row returns false, the same value a failed insert gives. Only the
                    // validator is handed rlsBLLMessage; the data layer adds nothing to it.
                    blnSuccessfull = false; 
                }
            }
            catch (SqlException SQLex)
            {
                blnSuccessfull = false; 
                throw SQLex; 
            }
            catch (Exception ex)
            {
                blnSuccessfull = false; 
                throw ex; 
            }
            return blnSuccessfull;
        }


        /// <summary>
        /// Same validate-then-insert flow, but rcnn and rtrn go by ref to the data layer, so this
        /// insert can share one unit of work with other writes. Commit and rollback stay with the
        /// caller.
        /// </summary>
        public bool InsertRow(dstPrinterReport.tblPrinterReportRow vdrPrinterReport, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool
                blnSuccessfull = true;

            clsDALPrinterReport
                ocldalPrinterReport = new clsDALPrinterReport();
            clsPrinterReportValidate
                oclsPrinterReportValidate = new clsPrinterReportValidate(); 

            try
            {
                if (oclsPrinterReportValidate.ValidatePrinterReport(vdrPrinterReport, ref rlsBLLMessage))
                {
                    // When validation fails this line is skipped and the caller's transaction is
                    // not touched, so the caller decides whether to roll back.
                    blnSuccessfull = ocldalPrinterReport.InsertRow(vdrPrinterReport, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccessfull = false; 
                }
            }
            catch (SqlException SQLex)
            {
                blnSuccessfull = false; 
                throw SQLex; 
            }
            catch (Exception ex)
            {
                blnSuccessfull = false; 
                throw ex; 
            }
            return blnSuccessfull;
        }


        /// <summary>
        /// Validates, then updates outside any caller transaction. No key comes back, because the
        /// data layer's UpdateRow receives only the row.
        /// </summary>
        public bool UpdateRow(dstPrinterReport.tblPrinterReportRow vdrPrinterReport, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool
                blnSuccessfull = true;

            clsDALPrinterReport
                ocldalPrinterReport = new clsDALPrinterReport();
            clsPrinterReportValidate
                oclsPrinterReportValidate = new clsPrinterReportValidate(); 

            try
            {
                if (oclsPrinterReportValidate.ValidatePrinterReport(vdrPrinterReport, ref rlsBLLMessage))
                {
                    blnSuccessfull = ocldalPrinterReport.UpdateRow(vdrPrinterReport);
                }
                else
                {
                    blnSuccessfull = false;
                }
            }
            catch (SqlException SQLex)
            {
                blnSuccessfull = false; 
                throw SQLex; 
            }
            catch (Exception ex)
            {
                blnSuccessfull = false; 
                throw ex; 
            }
            return blnSuccessfull;
        }


        /// <summary>
        /// Transactional counterpart of UpdateRow: same validation gate, with rcnn and rtrn passed
        /// by ref so the update runs inside the caller's transaction.
        /// </summary>
        public bool UpdateRow(dstPrinterReport.tblPrinterReportRow vdrPrinterReport, ref List<clsBLLMessage> rlsBLLMessage , ref SqlConnection rcnn , ref SqlTransaction rtrn)
        {
            bool
                blnSuccessfull = true;

            clsDALPrinterReport
                ocldalPrinterReport = new clsDALPrinterReport();
            clsPrinterReportValidate
                oclsPrinterReportValidate = new clsPrinterReportValidate(); 

            try
            {
                if (oclsPrinterReportValidate.ValidatePrinterReport(vdrPrinterReport, ref rlsBLLMessage))
                {

                    blnSuccessfull = ocldalPrinterReport.UpdateRow(vdrPrinterReport, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccessfull = false;
                }
            }
            catch (SqlException SQLex)
            {
                blnSuccessfull = false; 
                throw SQLex; 
            }
            catch (Exception ex)
            {
                blnSuccessfull = false; 
                throw ex; 
            }
            return blnSuccessfull;
        }


        /// <summary>
        /// Chooses update or insert from the row's own key and calls the data layer directly;
        /// unlike InsertRow and UpdateRow, no validator runs on this path.
        /// </summary>
        public bool SaveRow(dstPrinterReport.tblPrinterReportRow vdrPrinterReport, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool
                blnSuccessfull = true;
            clsDALPrinterReport
                ocldalPrinterReport = new clsDALPrinterReport();
            try
            {
                // A key above zero means update; anything else means insert. For example,
                // lngPKPrinterReport = 0 goes to the data layer's InsertRow with
                // rintPKRowJustInserted passed by ref. lngPKPrinterReport = 12 goes to UpdateRow,
                // which never receives rintPKRowJustInserted, so it keeps whatever the caller put
                // in it.
                if (vdrPrinterReport.lngPKPrinterReport > 0)
                { 
                    blnSuccessfull = ocldalPrinterReport.UpdateRow(vdrPrinterReport);
                }
                else
                {
                    blnSuccessfull = ocldalPrinterReport.InsertRow(vdrPrinterReport, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException SQLex)
            {
                blnSuccessfull = false; 
                throw SQLex; 
            }
            catch (Exception ex)
            {
                blnSuccessfull = false; 
                throw ex; 
            }
            return blnSuccessfull;
        }

        /// <summary>
        /// Transactional SaveRow: same key test, with rcnn and rtrn forwarded by ref on both
        /// branches, so either write lands in the caller's transaction.
        /// </summary>
        public bool SaveRow(dstPrinterReport.tblPrinterReportRow vdrPrinterReport, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool
                blnSuccessfull = true;
            clsDALPrinterReport
                ocldalPrinterReport = new clsDALPrinterReport();
            try
            {
                // Negative keys also take the insert branch, because the test is strictly greater
                // than zero.
                if (vdrPrinterReport.lngPKPrinterReport > 0)
                { 
                    blnSuccessfull = ocldalPrinterReport.UpdateRow(vdrPrinterReport, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccessfull = ocldalPrinterReport.InsertRow(vdrPrinterReport, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException SQLex)
            {
                blnSuccessfull = false; 
                throw SQLex; 
            }
            catch (Exception ex)
            {
                blnSuccessfull = false; 
                throw ex; 
            }
            return blnSuccessfull;
        }

        	/// <summary>
        	/// Reads rows selected by vintFK through SelectByFKPrinter into rdtPrinterReport,
        	/// passed by ref; the data layer's bool is returned unchanged.
        	/// </summary>
        	public bool GetRowsByFKPrinter(int vintFK , ref dstPrinterReport.tblPrinterReportDataTable rdtPrinterReport)
	        {
		        bool
			        blnSuccessfull = true;
		        clsDALPrinterReport
			        ocldalPrinterReport = new clsDALPrinterReport(); 
		        try
		        {
                    blnSuccessfull = ocldalPrinterReport.SelectByFKPrinter(vintFK, ref rdtPrinterReport);
		        }
		        catch (SqlException SQLex) 
		        {
			        blnSuccessfull = false; 
			        throw SQLex; 
		        }
		        catch (Exception ex)
		        {
			        blnSuccessfull = false; 
			        throw ex; 
		        } 
		        return blnSuccessfull;
	        }		

        	/// <summary>
        	/// Same shape as GetRowsByFKPrinter, but vintFK goes to the SelectByFKReport query
        	/// instead.
        	/// </summary>
        	public bool GetRowsByFKReport(int vintFK , ref dstPrinterReport.tblPrinterReportDataTable rdtPrinterReport)
	        {
		        bool
			        blnSuccessfull = true;
		        clsDALPrinterReport
			        ocldalPrinterReport = new clsDALPrinterReport(); 
		        try
		        {
                    blnSuccessfull = ocldalPrinterReport.SelectByFKReport(vintFK, ref rdtPrinterReport);
		        }
		        catch (SqlException SQLex) 
		        {
			        blnSuccessfull = false; 
			        throw SQLex; 
		        }
		        catch (Exception ex)
		        {
			        blnSuccessfull = false; 
			        throw ex; 
		        } 
		        return blnSuccessfull;
	        }		
        
	        /// <summary>
	        /// Deletes through DeleteByFKPrinter with vintFK, with no validation; the return value
	        /// is the data layer's bool.
	        /// </summary>
	        public bool DeleteRowsByFKPrinter(int vintFK)
	        {
		        bool
			        blnSuccessfull = true;
		        clsDALPrinterReport 
			        ocldalPrinterReport = new clsDALPrinterReport(); 
		        try
		        {
                    blnSuccessfull = ocldalPrinterReport.DeleteByFKPrinter(vintFK);
		        }
		        catch (SqlException SQLex)
		        {
			        blnSuccessfull = false; 
			        throw SQLex; 
		        }
		        catch (Exception ex)
		        {
			        blnSuccessfull = false; 
			        throw ex; 
		        }
		        return blnSuccessfull;
	        }	
        
	        /// <summary>
	        /// Counterpart of DeleteRowsByFKPrinter that calls DeleteByFKReport; errors are
	        /// rethrown as in every other method of this class.
	        /// </summary>
	        public bool DeleteRowsByFKReport(int vintFK)
	        {
		        bool
			        blnSuccessfull = true;
		        clsDALPrinterReport 
			        ocldalPrinterReport = new clsDALPrinterReport(); 
		        try
		        {
                    blnSuccessfull = ocldalPrinterReport.DeleteByFKReport(vintFK);
		        }
		        catch (SqlException SQLex)
		        {
			        blnSuccessfull = false; 
			        throw SQLex; 
		        }
		        catch (Exception ex)
		        {
			        blnSuccessfull = false; 
			        throw ex; 
		        }
		        return blnSuccessfull;
	        }	

    }
}
