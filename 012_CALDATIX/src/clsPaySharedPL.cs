/*
 * Wraps clsDALPaySharedPL for tblPaySharedPL rows. It reads a row by primary key, by either of two
 * foreign keys, or all rows, and deletes on the same keys. It also inserts, updates or saves one
 * row. Every method builds a fresh clsDALPaySharedPL, so calls share no state and can be made in
 * any order. Insert and update run clsPaySharedPLValidate first and reach the database only when
 * validation passes, while SaveRow picks insert or update from the row's key and calls the DAL
 * directly. Overloads taking rcnn and rtrn hand a caller-owned connection and transaction down to
 * the DAL, so several writes can share one transaction.
 */
using System;
using BELNETIX;
using System.Data.SqlClient;

/// <summary>
/// Summary description for clsPaySharedPL
/// </summary>
namespace CALDATIX
{
    //FIRST DRAFT 14 March 2016

    public class clsPaySharedPL
    {

        #region Methods

        //Get Row

        public bool GetPaySharedPLRow(int vintPK, ref dstPaySharedPL.tblPaySharedPLDataTable rdtPaySharedPL)
        {
            // Starts true, but the value returned is whatever SelectRow returns. Both catch blocks
            // end in a rethrow, so a database or other failure reaches the caller as an exception,
            // never as false.
            bool blnFillOK = true;

            clsDALPaySharedPL clsDALPaySharedPL = new clsDALPaySharedPL();

            try
            {
                // vintPK selects the single row, and the caller's typed table goes to SelectRow by
                // ref to be filled.
                blnFillOK = clsDALPaySharedPL.SelectRow(vintPK, ref rdtPaySharedPL);
            }
            catch (SqlException SQLex)
            {
                blnFillOK = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFillOK = false;
                throw ex;
            }
            return blnFillOK;
        }

        //Get Rows

        public bool GetPaySharedPLRows(ref dstPaySharedPL.tblPaySharedPLDataTable rdtPaySharedPL)
        {
            bool blnFillOK = true;

            clsDALPaySharedPL clsDALPaySharedPL = new clsDALPaySharedPL();

            try
            {
                // No key is given, so the caller's table is handed to SelectRows with no filter
                // from this layer.
                blnFillOK = clsDALPaySharedPL.SelectRows(ref rdtPaySharedPL);
            }
            catch (SqlException SQLex)
            {
                blnFillOK = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFillOK = false;
                throw ex;
            }
            return blnFillOK;
        }

        //Delete Row

        public bool DeletePaySharedPLRow(int vintPK)
        {
            bool blnDeleteOK = true;

            clsDALPaySharedPL clsDALPaySharedPL = new clsDALPaySharedPL();

            try
            {
                // The result of DeleteRow is returned as is. This layer does not check that vintPK
                // exists or is positive, so 0 or a negative key goes straight to the DAL.
                blnDeleteOK = clsDALPaySharedPL.DeleteRow(vintPK);
            }
            catch (SqlException SQLex)
            {
                blnDeleteOK = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnDeleteOK = false;
                throw ex;
            }
            return blnDeleteOK;
        }

        //Delete Rows

        public bool DeletePaySharedPLRows()
        {
            bool blnDeleteOK = true;

            clsDALPaySharedPL clsDALPaySharedPL = new clsDALPaySharedPL();

            try
            {
                // Takes no key, so no filter comes from this layer, and the DAL's DeleteRows alone
                // decides which rows go.
                blnDeleteOK = clsDALPaySharedPL.DeleteRows();
            }
            catch (SqlException SQLex)
            {
                blnDeleteOK = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnDeleteOK = false;
                throw ex;
            }
            return blnDeleteOK;
        }

        //Insert Row

        public bool InsertRow(
            dstPaySharedPL.tblPaySharedPLRow vdrPaySharedPL,
            ref int rintPKRowJustInserted,
            ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage)
        {
            // False comes back in two distinct cases: validation rejected the row and no database
            // call was made, or the DAL insert itself returned false.
            bool blnInsertOK = true;

            clsDALPaySharedPL clsDALPaySharedPL = new clsDALPaySharedPL();
            clsPaySharedPLValidate clsPaySharedPLValidate = new clsPaySharedPLValidate();

            try
            {
                // Validation gates the write: rlsBLLMessage goes by ref to ValidatePaySharedPL,
                // and when it returns false the row is never sent to the DAL.
                if (clsPaySharedPLValidate.ValidatePaySharedPL(vdrPaySharedPL, ref rlsBLLMessage))
                {
                    // rintPKRowJustInserted is handed by ref to the DAL insert, the only call in
                    // this method that receives it, so on a failed validation it keeps the
                    // caller's value.
                    blnInsertOK = clsDALPaySharedPL.InsertRow(
                        vdrPaySharedPL,
                        ref rintPKRowJustInserted);
                }
                else
                {
                    blnInsertOK = false;
                }
            }
            catch (SqlException SQLex)
            {
                blnInsertOK = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnInsertOK = false;
                throw ex;
            }

            return blnInsertOK;
        }

        /// <summary>
        /// Same validate-then-insert flow as the overload above, but the DAL insert runs on the
        /// caller's rcnn and rtrn. Nothing in this class opens, commits, rolls back or closes them,
        /// so the caller must do that after all related writes.
        /// </summary>
        public bool InsertRow(
            dstPaySharedPL.tblPaySharedPLRow vdrPaySharedPL,
            ref int rintPKRowJustInserted,
            ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {
            bool blnInsertOK = true;

            clsDALPaySharedPL clsDALPaySharedPL = new clsDALPaySharedPL();
            clsPaySharedPLValidate clsPaySharedPLValidate = new clsPaySharedPLValidate();

            try
            {
                if (clsPaySharedPLValidate.ValidatePaySharedPL(vdrPaySharedPL, ref rlsBLLMessage))
                {
                    blnInsertOK = clsDALPaySharedPL.InsertRow(
                        vdrPaySharedPL,
                        ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnInsertOK = false;
                }
            }
            catch (SqlException SQLex)
            {
                blnInsertOK = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnInsertOK = false;
                throw ex;
            }

            return blnInsertOK;
        }

        //Update Row

        public bool UpdateRow(
            dstPaySharedPL.tblPaySharedPLRow vdrPaySharedPL,
            ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage)
        {

            // Returns false without touching the database when validation fails; otherwise it
            // returns whatever the DAL update reports.
            bool blnUpdateOK = true;

            clsDALPaySharedPL clsDALPaySharedPL = new clsDALPaySharedPL();
            clsPaySharedPLValidate clsPaySharedPLValidate = new clsPaySharedPLValidate();

            try
            {
                if (clsPaySharedPLValidate.ValidatePaySharedPL(vdrPaySharedPL, ref rlsBLLMessage))
                {
                    // The row carries its own key, so the DAL update takes no separate key
                    // argument.
                    blnUpdateOK = clsDALPaySharedPL.UpdateRow(vdrPaySharedPL);
                }
                else
                {
                    blnUpdateOK = false;
                }
            }
            catch (SqlException SQLex)
            {
                blnUpdateOK = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnUpdateOK = false;
                throw ex;
            }

            return blnUpdateOK;
        }

        /// <summary>
        /// Transaction-aware update: validation still runs first, and rcnn and rtrn are passed
        /// through by ref for the DAL to use, leaving commit or rollback to the caller.
        /// </summary>
        public bool UpdateRow(
            dstPaySharedPL.tblPaySharedPLRow vdrPaySharedPL,
            ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {

            bool blnUpdateOK = true;

            clsDALPaySharedPL clsDALPaySharedPL = new clsDALPaySharedPL();
            clsPaySharedPLValidate clsPaySharedPLValidate = new clsPaySharedPLValidate();

            try
            {
                if (clsPaySharedPLValidate.ValidatePaySharedPL(vdrPaySharedPL, ref rlsBLLMessage))
                {
                    blnUpdateOK = clsDALPaySharedPL.UpdateRow(vdrPaySharedPL, ref rcnn, ref rtrn);
                }
                else
                {
                    blnUpdateOK = false;
                }
            }
            catch (SqlException SQLex)
            {
                blnUpdateOK = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnUpdateOK = false;
                throw ex;
            }

            return blnUpdateOK;
        }

        //Save Row

        public bool SaveRow(
            dstPaySharedPL.tblPaySharedPLRow vdrPaySharedPL,
            ref int rintPKRowJustInserted,
            ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSaveOK = true;

            clsDALPaySharedPL clsDALPaySharedPL = new clsDALPaySharedPL();

            // A row with lngPKPaySharedPL above zero is updated and any other is inserted: a key
            // of 17 goes to UpdateRow, while 0 or -1 goes to InsertRow. Both paths call the DAL
            // directly, so ValidatePaySharedPL does not run here and rlsBLLMessage is neither read
            // nor written.
            try
            {
                //Determine Saving Type
                if (vdrPaySharedPL.lngPKPaySharedPL > 0)
                {
                    //Perform Updating
                    blnSaveOK = clsDALPaySharedPL.UpdateRow(vdrPaySharedPL);
                }
                else
                {
                    //Perform Inserting
                    blnSaveOK = clsDALPaySharedPL.InsertRow(vdrPaySharedPL, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException SQLex)
            {
                blnSaveOK = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSaveOK = false;
                throw ex;
            }

            return blnSaveOK;
        }

        /// <summary>
        /// Makes the same insert-or-update choice as the overload above, with rcnn and rtrn passed
        /// to whichever DAL call is chosen. rintPKRowJustInserted is only handed on when the row is
        /// inserted.
        /// </summary>
        public bool SaveRow(
            dstPaySharedPL.tblPaySharedPLRow vdrPaySharedPL,
            ref int rintPKRowJustInserted,
            ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {
            bool blnSaveOK = true;

            clsDALPaySharedPL clsDALPaySharedPL = new clsDALPaySharedPL();

            try
            {
                //Determine Saving Type
                if (vdrPaySharedPL.lngPKPaySharedPL > 0)
                {
                    //Perform Updating
                    blnSaveOK = clsDALPaySharedPL.UpdateRow(vdrPaySharedPL, ref rcnn, ref rtrn);
                }
                else
                {
                    //Perform Inserting
                    blnSaveOK = clsDALPaySharedPL.InsertRow(vdrPaySharedPL, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException SQLex)
            {
                blnSaveOK = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSaveOK = false;
                throw ex;
            }

            return blnSaveOK;
        }

        //Get Rows For Specific FK

        public bool GetRowsByFKPay(int vintFK, ref dstPaySharedPL.tblPaySharedPLDataTable rdtPaySharedPL)
        {
            bool blnFillOK = true;

            clsDALPaySharedPL clsDALPaySharedPL = new clsDALPaySharedPL();

            try
            {
                // vintFK filters on the Pay foreign key, and the caller's table goes by ref to
                // SelectByFKPay to be filled.
                blnFillOK = clsDALPaySharedPL.SelectByFKPay(vintFK, ref rdtPaySharedPL);
            }
            catch (SqlException SQLex)
            {
                blnFillOK = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFillOK = false;
                throw ex;
            }
            return blnFillOK;
        }

        /// <summary>
        /// Works like GetRowsByFKPay, but vintFK is matched against the PartnerDetails foreign key
        /// through SelectByFKPartnerDetails.
        /// </summary>
        public bool GetRowsByFKPartnerDetails(int vintFK, ref dstPaySharedPL.tblPaySharedPLDataTable rdtPaySharedPL)
        {
            bool blnFillOK = true;

            clsDALPaySharedPL clsDALPaySharedPL = new clsDALPaySharedPL();

            try
            {
                blnFillOK = clsDALPaySharedPL.SelectByFKPartnerDetails(vintFK, ref rdtPaySharedPL);
            }
            catch (SqlException SQLex)
            {
                blnFillOK = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFillOK = false;
                throw ex;
            }
            return blnFillOK;
        }

        //Delete Rows For Specific FK

        public bool DeleteRowsByFKPay(int vintFK)
        {
            bool blnDeleteOK = true;

            clsDALPaySharedPL clsDALPaySharedPL = new clsDALPaySharedPL();

            try
            {
                // Removes rows by the Pay foreign key rather than by primary key, and returns the
                // DAL's boolean result unchanged.
                blnDeleteOK = clsDALPaySharedPL.DeleteByFKPay(vintFK);
            }
            catch (SqlException SQLex)
            {
                blnDeleteOK = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnDeleteOK = false;
                throw ex;
            }
            return blnDeleteOK;
        }

        /// <summary>
        /// Counterpart of DeleteRowsByFKPay for the PartnerDetails foreign key. Exceptions from the
        /// DAL reach the caller just as in the other methods.
        /// </summary>
        public bool DeleteRowsByFKPartnerDetails(int vintFK)
        {
            bool blnDeleteOK = true;

            clsDALPaySharedPL clsDALPaySharedPL = new clsDALPaySharedPL();

            try
            {
                blnDeleteOK = clsDALPaySharedPL.DeleteByFKPartnerDetails(vintFK);
            }
            catch (SqlException SQLex)
            {
                blnDeleteOK = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnDeleteOK = false;
                throw ex;
            }
            return blnDeleteOK;
        }
        #endregion
    }

}
