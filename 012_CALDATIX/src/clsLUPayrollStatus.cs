/*
 * Business-layer entry point for payroll-status records that delegates each operation to a newly
 * created clsDALLUPayrollStatus and returns the DAL's bool. InsertRow and UpdateRow first pass the
 * row and the caller's message list to clsLUPayrollStatusValidate, while SaveRow routes on the key
 * alone. The rcnn/rtrn overloads thread an existing connection and transaction down to the DAL, so
 * several writes can share one transaction. There are no fields, and every catch rethrows, so
 * failures reach the caller as exceptions.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using BELNETIX;
using DraleRix;

namespace CALDATIX
{
    public class clsLUPayrollStatus
    {
        /// <summary>
        /// Reads the row keyed by vintPK into rdtLUPayrollStatus via SelectRow; the typed table is
        /// supplied and kept by the caller.
        /// </summary>
        public bool GetLUPayrollStatusRow(int vintPK, ref dstLUPayrollStatus.tblLUPayrollStatusDataTable rdtLUPayrollStatus)
        {

            bool lflgSuccessBln = true;

            clsDALLUPayrollStatus lobjDALLUPayrollStatus = new clsDALLUPayrollStatus();

            try
            {
             
                lflgSuccessBln = lobjDALLUPayrollStatus.SelectRow(vintPK, ref rdtLUPayrollStatus);

            }

            catch (SqlException e)
            {
                lflgSuccessBln = false;
                // throw e keeps the exception object but resets its stack trace to this method, so
                // the DAL frames that raised it no longer appear.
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
        /// Loads the rows SelectRows returns into the caller's table, with no key or filter passed.
        /// </summary>
        public bool GetLUPayrollStatusRows(ref dstLUPayrollStatus.tblLUPayrollStatusDataTable rdtLUPayrollStatus)
        {

            bool lflgSuccessBln = true;

            clsDALLUPayrollStatus lobjDALLUPayrollStatus = new clsDALLUPayrollStatus();

            try
            {
             
                lflgSuccessBln = lobjDALLUPayrollStatus.SelectRows(ref rdtLUPayrollStatus);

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
        /// Deletes by key through DeleteRow, with no check run here first.
        /// </summary>
        public bool DeleteLUPayrollStatusRow(int vintPK)
        {

            bool lflgSuccessBln = true;

            clsDALLUPayrollStatus lobjDALLUPayrollStatus = new clsDALLUPayrollStatus();

            try
            {
             
                lflgSuccessBln = lobjDALLUPayrollStatus.DeleteRow(vintPK);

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

        public bool DeleteLUPayrollStatusRows()
        {

            bool lflgSuccessBln = true;

            clsDALLUPayrollStatus lobjDALLUPayrollStatus = new clsDALLUPayrollStatus();

            try
            {
             
                // Called with no argument, so this layer passes no criteria limiting what
                // DeleteRows removes.
                lflgSuccessBln = lobjDALLUPayrollStatus.DeleteRows();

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
        /// On the insert path the validator sees the row and the caller's message list first, and
        /// the DAL is called only on a true verdict.
        /// </summary>
        public bool InsertRow(dstLUPayrollStatus.tblLUPayrollStatusRow vdrLUPayrollStatus, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {

            bool lflgSuccessBln = true;

            clsDALLUPayrollStatus lobjDALLUPayrollStatus = new clsDALLUPayrollStatus();
            clsLUPayrollStatusValidate lobjLUPayrollStatusValidate = new clsLUPayrollStatusValidate();

            try
            {
                if (lobjLUPayrollStatusValidate.ValidateLUPayrollStatus(vdrLUPayrollStatus, ref rlsBLLMessage))
                {
                    // The DAL receives rintPKRowJustInserted by ref to report the key of the new
                    // row.
                    lflgSuccessBln = lobjDALLUPayrollStatus.InsertRow(vdrLUPayrollStatus, ref rintPKRowJustInserted);
                }
                else
                {
                    // When validation fails, nothing is inserted and the key argument stays
                    // unchanged; any messages are in rlsBLLMessage.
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

        // Insert with controlled exception transactions
        public bool InsertRow(dstLUPayrollStatus.tblLUPayrollStatusRow vdrLUPayrollStatus, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {

            // Transactional insert: validation is the same, but the DAL writes through rcnn and
            // rtrn, which the caller owns, and this method neither commits nor rolls back,
            // whatever the outcome.
            bool lflgSuccessBln = true;

            clsDALLUPayrollStatus lobjDALLUPayrollStatus = new clsDALLUPayrollStatus();
            clsLUPayrollStatusValidate lobjLUPayrollStatusValidate = new clsLUPayrollStatusValidate();

            try
            {
                if (lobjLUPayrollStatusValidate.ValidateLUPayrollStatus(vdrLUPayrollStatus, ref rlsBLLMessage))
                {
                    lflgSuccessBln = lobjDALLUPayrollStatus.InsertRow(vdrLUPayrollStatus, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
        /// Validated update without a returned key; besides the message list, the only input is the
        /// row itself.
        /// </summary>
        public bool UpdateRow(dstLUPayrollStatus.tblLUPayrollStatusRow vdrLUPayrollStatus, ref List<clsBLLMessage> rlsBLLMessage)
        {

            bool lflgSuccessBln = true;

            clsDALLUPayrollStatus lobjDALLUPayrollStatus = new clsDALLUPayrollStatus();
            clsLUPayrollStatusValidate lobjLUPayrollStatusValidate = new clsLUPayrollStatusValidate();

            try
            {
                if (lobjLUPayrollStatusValidate.ValidateLUPayrollStatus(vdrLUPayrollStatus, ref rlsBLLMessage))
                {
                    lflgSuccessBln = lobjDALLUPayrollStatus.UpdateRow(vdrLUPayrollStatus);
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
        public bool UpdateRow(dstLUPayrollStatus.tblLUPayrollStatusRow vdrLUPayrollStatus, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {

            // Transactional update: this method does not end rtrn on any path, so the caller
            // decides whether to commit or roll back after a false result or an exception.
            bool lflgSuccessBln = true;

            clsDALLUPayrollStatus lobjDALLUPayrollStatus = new clsDALLUPayrollStatus();
            clsLUPayrollStatusValidate lobjLUPayrollStatusValidate = new clsLUPayrollStatusValidate();

            try
            {
                if (lobjLUPayrollStatusValidate.ValidateLUPayrollStatus(vdrLUPayrollStatus, ref rlsBLLMessage))
                {
                    lflgSuccessBln = lobjDALLUPayrollStatus.UpdateRow(vdrLUPayrollStatus, ref rcnn, ref rtrn);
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
        /// Routes the row to update or insert by its key, with no validation call in between.
        /// </summary>
        public bool SaveRow(dstLUPayrollStatus.tblLUPayrollStatusRow vdrLUPayrollStatus, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {

            bool lflgSuccessBln = true;

            clsDALLUPayrollStatus lobjDALLUPayrollStatus = new clsDALLUPayrollStatus();

            try
            {
                // lngPKLUPayrollStatus > 0 selects UpdateRow, while 0 or a negative value selects
                // InsertRow. A new row with key 0 is inserted and rintPKRowJustInserted is passed
                // along for its key; an existing row with key 5 is updated and that argument stays
                // as passed.
                if (vdrLUPayrollStatus.lngPKLUPayrollStatus > 0)
                {
                    lflgSuccessBln = lobjDALLUPayrollStatus.UpdateRow(vdrLUPayrollStatus);
                }
                else
                {
                    lflgSuccessBln = lobjDALLUPayrollStatus.InsertRow(vdrLUPayrollStatus, ref rintPKRowJustInserted);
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
        public bool SaveRow(dstLUPayrollStatus.tblLUPayrollStatusRow vdrLUPayrollStatus, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {

            // Uses the same branch on lngPKLUPayrollStatus as the plain SaveRow, but both DAL
            // calls take the caller's connection and transaction.
            bool lflgSuccessBln = true;

            clsDALLUPayrollStatus lobjDALLUPayrollStatus = new clsDALLUPayrollStatus();

            try
            {
                if (vdrLUPayrollStatus.lngPKLUPayrollStatus > 0)
                {
                    lflgSuccessBln = lobjDALLUPayrollStatus.UpdateRow(vdrLUPayrollStatus, ref rcnn, ref rtrn);
                }
                else
                {
                    lflgSuccessBln = lobjDALLUPayrollStatus.InsertRow(vdrLUPayrollStatus, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
        /// Maps a payroll status name to its key: the DAL fills rdtLUPayrollStatus, and on a true
        /// result the key of row 0 goes to rlngPKLUPayrollStatus.
        /// </summary>
        public bool GetPKFromPayrollStatusName(ref dstLUPayrollStatus.tblLUPayrollStatusDataTable rdtLUPayrollStatus, String vstrPayrollStatus, ref int rlngPKLUPayrollStatus)
        {

            bool lflgSuccessBln = true;

            clsDALLUPayrollStatus lobjDALLUPayrollStatus = new clsDALLUPayrollStatus();

            try
            {
             
                lflgSuccessBln = lobjDALLUPayrollStatus.SelectPKFromPayrollStatus(ref rdtLUPayrollStatus, vstrPayrollStatus);

                if (lflgSuccessBln)
                {
                    // Assumes a true result means at least one row; an empty table makes Rows[0]
                    // throw IndexOutOfRangeException, which the general catch rethrows. With
                    // duplicate names, the first loaded row is used.
                    dstLUPayrollStatus.tblLUPayrollStatusRow lrowLUPayrollStatus = (dstLUPayrollStatus.tblLUPayrollStatusRow)rdtLUPayrollStatus.Rows[0];
                    rlngPKLUPayrollStatus = lrowLUPayrollStatus.lngPKLUPayrollStatus;
                }

            }

            catch (SqlException)
            {
                lflgSuccessBln = false;
                // Uses a bare throw, so unlike the throw e in the other methods, the original
                // stack trace survives.
                throw;
            }

            catch (Exception)
            {
                lflgSuccessBln = false;
                throw;
            }

            // A false return means the DAL returned false without throwing; rlngPKLUPayrollStatus
            // then still holds the caller's value.
            return lflgSuccessBln;

        }
    }
}
