/*
 * Business-layer access to pay-absence records through clsDALPayAbsence: every method builds a new
 * DAL object, makes one call and returns its bool. Besides row, table, insert, update and save
 * operations, it can read or delete records by a foreign key through the FKPay methods. InsertRow
 * and UpdateRow check the row with clsPayAbsenceValidate first, and the overloads taking rcnn and
 * rtrn let those writes join a transaction the caller controls. Every catch rethrows, so an
 * exception, not a false result, signals a database error.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using BELNETIX;
using DraleRix;

namespace CALDATIX
{
    public class clsPayAbsence
    {
        /// <summary>
        /// Fetches the row keyed by vintPK into the caller's rdtPayAbsence through SelectRow.
        /// </summary>
        public bool GetPayAbsenceRow(int vintPK, ref dstPayAbsence.tblPayAbsenceDataTable rdtPayAbsence)
        {

            bool lflgSuccessBln = true;

            clsDALPayAbsence lobjDALPayAbsence = new clsDALPayAbsence();

            try
            {
             
                lflgSuccessBln = lobjDALPayAbsence.SelectRow(vintPK, ref rdtPayAbsence);

            }

            catch (SqlException e)
            {
                lflgSuccessBln = false;
                // Rethrown as throw e, so the stack trace restarts here, but callers catching
                // SqlException still get the same exception object and its error details.
                throw e;
            }

            catch (Exception F)
            {
                lflgSuccessBln = false;
                throw F;
            }

            return lflgSuccessBln;

        }

        /// <summary>
        /// Loads the rows SelectRows returns, with no filter passed; GetRowsByFKPay is the filtered
        /// read.
        /// </summary>
        public bool GetPayAbsenceRows(ref dstPayAbsence.tblPayAbsenceDataTable rdtPayAbsence)
        {

            bool lflgSuccessBln = true;

            clsDALPayAbsence lobjDALPayAbsence = new clsDALPayAbsence();

            try
            {
             
                lflgSuccessBln = lobjDALPayAbsence.SelectRows(ref rdtPayAbsence);

            }

            catch (SqlException e)
            {
                lflgSuccessBln = false;
                throw e;
            }

            catch (Exception F)
            {
                lflgSuccessBln = false;
                throw F;
            }

            return lflgSuccessBln;

        }

        /// <summary>
        /// Deletes a single record by key and returns the DAL's result unchanged.
        /// </summary>
        public bool DeletePayAbsenceRow(int vintPK)
        {

            bool lflgSuccessBln = true;

            clsDALPayAbsence lobjDALPayAbsence = new clsDALPayAbsence();

            try
            {
             
                lflgSuccessBln = lobjDALPayAbsence.DeleteRow(vintPK);

            }

            catch (SqlException e)
            {
                lflgSuccessBln = false;
                throw e;
            }

            catch (Exception F)
            {
                lflgSuccessBln = false;
                throw F;
            }

            return lflgSuccessBln;

        }

        /// <summary>
        /// Passes no key or filter, so this layer places no limit on what DeleteRows removes;
        /// DeleteRowsByFKPay is the narrower delete.
        /// </summary>
        public bool DeletePayAbsenceRows()
        {

            bool lflgSuccessBln = true;

            clsDALPayAbsence lobjDALPayAbsence = new clsDALPayAbsence();

            try
            {
             
                lflgSuccessBln = lobjDALPayAbsence.DeleteRows();

            }

            catch (SqlException e)
            {
                lflgSuccessBln = false;
                throw e;
            }

            catch (Exception F)
            {
                lflgSuccessBln = false;
                throw F;
            }

            return lflgSuccessBln;

        }

        /// <summary>
        /// Validates, then inserts. ValidatePayAbsence returns false whenever rlsBLLMessage already
        /// holds an entry, so a list carried over from an earlier failed call blocks this insert.
        /// </summary>
        public bool InsertRow(dstPayAbsence.tblPayAbsenceRow vdrPayAbsence, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {

            bool lflgSuccessBln = true;

            clsDALPayAbsence lobjDALPayAbsence = new clsDALPayAbsence();
            clsPayAbsenceValidate lobjPayAbsenceValidate = new clsPayAbsenceValidate();

            try
            {
                if (lobjPayAbsenceValidate.ValidatePayAbsence(vdrPayAbsence, ref rlsBLLMessage))
                {
                    // On success the DAL is given rintPKRowJustInserted by ref for the new key.
                    lflgSuccessBln = lobjDALPayAbsence.InsertRow(vdrPayAbsence, ref rintPKRowJustInserted);
                }
                else
                {
                    // A blocked insert returns false with no database call and no change to
                    // rintPKRowJustInserted.
                    lflgSuccessBln = false;
                }

            }

            catch (SqlException e)
            {
                lflgSuccessBln = false;
                throw e;
            }

            catch (Exception F)
            {
                lflgSuccessBln = false;
                // The validator runs inside the try, so its exceptions pass through these catches
                // just like the DAL's.
                throw F;
            }

            return lflgSuccessBln;

        }

        // Insert with controlled exception transactions
        public bool InsertRow(dstPayAbsence.tblPayAbsenceRow vdrPayAbsence, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {

            // Transactional insert on the caller's rcnn and rtrn. The validation gate is the same,
            // and committing or rolling back stays with the caller on every path.
            bool lflgSuccessBln = true;

            clsDALPayAbsence lobjDALPayAbsence = new clsDALPayAbsence();
            clsPayAbsenceValidate lobjPayAbsenceValidate = new clsPayAbsenceValidate();

            try
            {
                if (lobjPayAbsenceValidate.ValidatePayAbsence(vdrPayAbsence, ref rlsBLLMessage))
                {
                    lflgSuccessBln = lobjDALPayAbsence.InsertRow(vdrPayAbsence, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    lflgSuccessBln = false;
                }

            }

            catch (SqlException e)
            {
                lflgSuccessBln = false;
                throw e;
            }

            catch (Exception F)
            {
                lflgSuccessBln = false;
                throw F;
            }

            return lflgSuccessBln;

        }

        /// <summary>
        /// Validated update. Pass an empty rlsBLLMessage, since any entry already present makes the
        /// validator return false and the update is skipped.
        /// </summary>
        public bool UpdateRow(dstPayAbsence.tblPayAbsenceRow vdrPayAbsence, ref List<clsBLLMessage> rlsBLLMessage)
        {

            bool lflgSuccessBln = true;

            clsDALPayAbsence lobjDALPayAbsence = new clsDALPayAbsence();
            clsPayAbsenceValidate lobjPayAbsenceValidate = new clsPayAbsenceValidate();

            try
            {
                if (lobjPayAbsenceValidate.ValidatePayAbsence(vdrPayAbsence, ref rlsBLLMessage))
                {
                    lflgSuccessBln = lobjDALPayAbsence.UpdateRow(vdrPayAbsence);
                }
                else
                {
                    lflgSuccessBln = false;
                }

            }

            catch (SqlException e)
            {
                lflgSuccessBln = false;
                throw e;
            }

            catch (Exception F)
            {
                lflgSuccessBln = false;
                throw F;
            }

            return lflgSuccessBln;

        }

        // Update with controlled exception transactions
        public bool UpdateRow(dstPayAbsence.tblPayAbsenceRow vdrPayAbsence, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {

            // Runs the same validated update on the caller's connection and transaction, which
            // this method never ends.
            bool lflgSuccessBln = true;

            clsDALPayAbsence lobjDALPayAbsence = new clsDALPayAbsence();
            clsPayAbsenceValidate lobjPayAbsenceValidate = new clsPayAbsenceValidate();

            try
            {
                if (lobjPayAbsenceValidate.ValidatePayAbsence(vdrPayAbsence, ref rlsBLLMessage))
                {
                    lflgSuccessBln = lobjDALPayAbsence.UpdateRow(vdrPayAbsence, ref rcnn, ref rtrn);
                }
                else
                {
                    lflgSuccessBln = false;
                }

            }

            catch (SqlException e)
            {
                lflgSuccessBln = false;
                throw e;
            }

            catch (Exception F)
            {
                lflgSuccessBln = false;
                throw F;
            }

            return lflgSuccessBln;

        }

        /// <summary>
        /// The key alone picks the DAL call, with no validation step in between.
        /// </summary>
        public bool SaveRow(dstPayAbsence.tblPayAbsenceRow vdrPayAbsence, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {

            bool lflgSuccessBln = true;

            clsDALPayAbsence lobjDALPayAbsence = new clsDALPayAbsence();

            try
            {
                // lngPKPayAbsence > 0 means the record is updated, while 0 or less means insert. A
                // new row with key 0 goes to InsertRow along with rintPKRowJustInserted; a row
                // with key 40 goes to UpdateRow, and that argument stays unchanged.
                if (vdrPayAbsence.lngPKPayAbsence > 0)
                {
                    lflgSuccessBln = lobjDALPayAbsence.UpdateRow(vdrPayAbsence);
                }
                else
                {
                    lflgSuccessBln = lobjDALPayAbsence.InsertRow(vdrPayAbsence, ref rintPKRowJustInserted);
                }

            }

            catch (SqlException e)
            {
                lflgSuccessBln = false;
                throw e;
            }

            catch (Exception F)
            {
                lflgSuccessBln = false;
                throw F;
            }

            return lflgSuccessBln;

        }

        // Save with controlled exception transactions
        public bool SaveRow(dstPayAbsence.tblPayAbsenceRow vdrPayAbsence, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {

            // Uses the same key test as the plain SaveRow, with both branches running inside the
            // caller's rcnn and rtrn.
            bool lflgSuccessBln = true;

            clsDALPayAbsence lobjDALPayAbsence = new clsDALPayAbsence();

            try
            {
                if (vdrPayAbsence.lngPKPayAbsence > 0)
                {
                    lflgSuccessBln = lobjDALPayAbsence.UpdateRow(vdrPayAbsence, ref rcnn, ref rtrn);
                }
                else
                {
                    lflgSuccessBln = lobjDALPayAbsence.InsertRow(vdrPayAbsence, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }

            }

            catch (SqlException e)
            {
                lflgSuccessBln = false;
                throw e;
            }

            catch (Exception F)
            {
                lflgSuccessBln = false;
                throw F;
            }

            return lflgSuccessBln;

        }

        /// <summary>
        /// Reads the records linked to vintFK through SelectByFKPay into the caller's table; no
        /// filtering happens in this method.
        /// </summary>
        public bool GetRowsByFKPay(int vintFK, ref dstPayAbsence.tblPayAbsenceDataTable rdtPayAbsence)
        {

            bool lflgSuccessBln = true;

            clsDALPayAbsence lobjDALPayAbsence = new clsDALPayAbsence();

            try
            {
             
                lflgSuccessBln = lobjDALPayAbsence.SelectByFKPay(vintFK, ref rdtPayAbsence);

            }

            catch (SqlException e)
            {
                lflgSuccessBln = false;
                throw e;
            }

            catch (Exception F)
            {
                lflgSuccessBln = false;
                throw F;
            }

            return lflgSuccessBln;

        }

        public bool DeleteRowsByFKPay(int vintFK)
        {

            bool lflgSuccessBln = true;

            clsDALPayAbsence lobjDALPayAbsence = new clsDALPayAbsence();

            try
            {
             
                // vintFK is handed to DeleteByFKPay as a foreign key rather than a record key, and
                // no check runs first.
                lflgSuccessBln = lobjDALPayAbsence.DeleteByFKPay(vintFK);

            }

            catch (SqlException e)
            {
                lflgSuccessBln = false;
                throw e;
            }

            catch (Exception F)
            {
                lflgSuccessBln = false;
                throw F;
            }

            // As in the other methods, true or false is the DAL's own result, and failures arrive
            // as exceptions.
            return lflgSuccessBln;

        }
    }
}
