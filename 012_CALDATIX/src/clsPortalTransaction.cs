/*
 * Business-layer access to portal transaction rows. Each method creates a new
 * clsDALPortalTransaction, forwards its arguments and returns the data layer's boolean. InsertRow
 * and UpdateRow first pass the row through clsPortalTransactionValidate, which writes its findings
 * into the caller's message list; a row that fails is not sent to the database. Overloads that
 * take rcnn and rtrn run the write on a connection and transaction the caller opened, so several
 * writes can share one commit or rollback, which the caller performs. SaveRow chooses between
 * update and insert from the row's primary key.
 */
namespace CALDATIX
{
    using BELNETIX;
    using DraleRix;
    using System;
    using System.Collections.Generic;
    using System.Data.SqlClient;

    public class clsPortalTransaction
    {
        /// <summary>
        /// Fills rdtPortalTransaction with the row for vintPK through the data layer. The table is
        /// passed by reference and filled in place, and the boolean is the data layer's own result.
        /// </summary>
        public bool GetPortalTransactionRow(int vintPK, ref dstPortalTransaction.tblPortalTransactionDataTable rdtPortalTransaction)
        {
            bool blnReturn = true;
            clsDALPortalTransaction objDALPortalTransaction = new clsDALPortalTransaction();
            try
            {
                blnReturn = objDALPortalTransaction.SelectRow(vintPK, ref rdtPortalTransaction);
            }
            catch (SqlException exception)
            {
                // The exception is rethrown next, so on any error the caller receives the
                // exception rather than a false return.
                blnReturn = false;
                throw exception;
            }
            catch (Exception exception)
            {
                blnReturn = false;
                throw exception;
            }
            return blnReturn;
        }

        /// <summary>
        /// Loads rows into the caller's table with no key or filter argument; which rows come back
        /// is decided by the data layer's SelectRows.
        /// </summary>
        public bool GetPortalTransactionRows(ref dstPortalTransaction.tblPortalTransactionDataTable rdtPortalTransaction)
        {
            bool blnReturn = true;
            clsDALPortalTransaction objDALPortalTransaction = new clsDALPortalTransaction();
            try
            {
                blnReturn = objDALPortalTransaction.SelectRows(ref rdtPortalTransaction);
            }
            catch (SqlException exception)
            {
                blnReturn = false;
                throw exception;
            }
            catch (Exception exception)
            {
                blnReturn = false;
                throw exception;
            }
            return blnReturn;
        }

        /// <summary>
        /// Deletes by primary key through a fresh data-layer object. No connection or transaction
        /// is passed, so unlike the rcnn/rtrn overloads further down, this delete cannot be grouped
        /// with other writes.
        /// </summary>
        public bool DeletePortalTransactionRow(int vintPK)
        {
            bool blnReturn = true;
            clsDALPortalTransaction objDALPortalTransaction = new clsDALPortalTransaction();
            try
            {
                blnReturn = objDALPortalTransaction.DeleteRow(vintPK);
            }
            catch (SqlException exception)
            {
                blnReturn = false;
                throw exception;
            }
            catch (Exception exception)
            {
                blnReturn = false;
                throw exception;
            }
            return blnReturn;
        }

        /// <summary>
        /// Takes no key, so the set of rows removed is whatever the data layer's DeleteRows
        /// deletes. The result is returned as given.
        /// </summary>
        public bool DeletePortalTransactionRows()
        {
            bool blnReturn = true;
            clsDALPortalTransaction objDALPortalTransaction = new clsDALPortalTransaction();
            try
            {
                blnReturn = objDALPortalTransaction.DeleteRows();
            }
            catch (SqlException exception)
            {
                blnReturn = false;
                throw exception;
            }
            catch (Exception exception)
            {
                blnReturn = false;
                throw exception;
            }
            return blnReturn;
        }

        /// <summary>
        /// Validation runs first and writes its messages into rlsBLLMessage. Only a row that passes
        /// is inserted, and the new key then comes back through rintPKRowJustInserted. A failing
        /// row returns false with no database call.
        /// </summary>
        public bool InsertRow(dstPortalTransaction.tblPortalTransactionRow vdrPortalTransaction, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            clsDALPortalTransaction objDALPortalTransaction = new clsDALPortalTransaction();
            clsPortalTransactionValidate objPortalTransactionValidate = new clsPortalTransactionValidate();
            try
            {
                if (objPortalTransactionValidate.ValidatePortalTransaction(vdrPortalTransaction, ref rlsBLLMessage))
                {
                    blnReturn = objDALPortalTransaction.InsertRow(vdrPortalTransaction, ref rintPKRowJustInserted);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException exception)
            {
                blnReturn = false;
                throw exception;
            }
            catch (Exception exception)
            {
                blnReturn = false;
                throw exception;
            }
            return blnReturn;
        }

        /// <summary>
        /// Same validate-then-insert as the overload above, but the insert runs on the caller's
        /// connection and transaction. The caller must have opened both beforehand and decides
        /// afterwards whether to commit or roll back.
        /// </summary>
        public bool InsertRow(dstPortalTransaction.tblPortalTransactionRow vdrPortalTransaction, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturn = true;
            clsDALPortalTransaction objDALPortalTransaction = new clsDALPortalTransaction();
            clsPortalTransactionValidate objPortalTransactionValidate = new clsPortalTransactionValidate();
            try
            {
                if (objPortalTransactionValidate.ValidatePortalTransaction(vdrPortalTransaction, ref rlsBLLMessage))
                {
                    blnReturn = objDALPortalTransaction.InsertRow(vdrPortalTransaction, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException exception)
            {
                blnReturn = false;
                throw exception;
            }
            catch (Exception exception)
            {
                blnReturn = false;
                throw exception;
            }
            return blnReturn;
        }

        /// <summary>
        /// Validates, then updates the stored row that matches the row's key. A row that fails
        /// validation returns false and leaves the database untouched, with the reasons in
        /// rlsBLLMessage.
        /// </summary>
        public bool UpdateRow(dstPortalTransaction.tblPortalTransactionRow vdrPortalTransaction, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            clsDALPortalTransaction objDALPortalTransaction = new clsDALPortalTransaction();
            clsPortalTransactionValidate objPortalTransactionValidate = new clsPortalTransactionValidate();
            try
            {
                if (objPortalTransactionValidate.ValidatePortalTransaction(vdrPortalTransaction, ref rlsBLLMessage))
                {
                    blnReturn = objDALPortalTransaction.UpdateRow(vdrPortalTransaction);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException exception)
            {
                blnReturn = false;
                throw exception;
            }
            catch (Exception exception)
            {
                blnReturn = false;
                throw exception;
            }
            return blnReturn;
        }

        /// <summary>
        /// Transactional form of UpdateRow. rcnn and rtrn are passed through unchanged, so the
        /// update becomes part of whatever the caller commits or rolls back.
        /// </summary>
        public bool UpdateRow(dstPortalTransaction.tblPortalTransactionRow vdrPortalTransaction, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturn = true;
            clsDALPortalTransaction objDALPortalTransaction = new clsDALPortalTransaction();
            clsPortalTransactionValidate objPortalTransactionValidate = new clsPortalTransactionValidate();
            try
            {
                if (objPortalTransactionValidate.ValidatePortalTransaction(vdrPortalTransaction, ref rlsBLLMessage))
                {
                    blnReturn = objDALPortalTransaction.UpdateRow(vdrPortalTransaction, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException exception)
            {
                blnReturn = false;
                throw exception;
            }
            catch (Exception exception)
            {
                blnReturn = false;
                throw exception;
            }
            return blnReturn;
        }

        /// <summary>
        /// Chooses update or insert by the primary key. Unlike InsertRow and UpdateRow, no
        /// validation runs here, and nothing is added to rlsBLLMessage, because the data-layer
        /// calls never receive the list.
        /// </summary>
        public bool SaveRow(dstPortalTransaction.tblPortalTransactionRow vdrPortalTransaction, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            clsDALPortalTransaction objDALPortalTransaction = new clsDALPortalTransaction();
            try
            {
                // A positive lngPKPortalTransaction marks an existing row. Key 42 is updated and
                // rintPKRowJustInserted is left as the caller passed it, while a key of 0 or below
                // is inserted and the new key is written back.
                if (vdrPortalTransaction.lngPKPortalTransaction > 0)
                {
                    blnReturn = objDALPortalTransaction.UpdateRow(vdrPortalTransaction);
                }
                else
                {
                    blnReturn = objDALPortalTransaction.InsertRow(vdrPortalTransaction, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException exception)
            {
                blnReturn = false;
                throw exception;
            }
            catch (Exception exception)
            {
                blnReturn = false;
                throw exception;
            }
            return blnReturn;
        }

        /// <summary>
        /// Transactional SaveRow. The same key test picks update or insert, and both run on the
        /// caller's rcnn and rtrn, so a batch of saves can share one commit.
        /// </summary>
        public bool SaveRow(dstPortalTransaction.tblPortalTransactionRow vdrPortalTransaction, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturn = true;
            clsDALPortalTransaction objDALPortalTransaction = new clsDALPortalTransaction();
            try
            {
                if (vdrPortalTransaction.lngPKPortalTransaction > 0)
                {
                    blnReturn = objDALPortalTransaction.UpdateRow(vdrPortalTransaction, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = objDALPortalTransaction.InsertRow(vdrPortalTransaction, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException exception)
            {
                blnReturn = false;
                throw exception;
            }
            catch (Exception exception)
            {
                blnReturn = false;
                throw exception;
            }
            return blnReturn;
        }

        /// <summary>
        /// Forwards the user key unchanged, so a zero or negative key reaches SelectByFKUser as is;
        /// matching rows are filled into the caller's table by reference.
        /// </summary>
        public bool GetRowsByFKUser(int vintFK, ref dstPortalTransaction.tblPortalTransactionDataTable rdtPortalTransaction)
        {
            bool blnReturn = true;
            clsDALPortalTransaction objDALPortalTransaction = new clsDALPortalTransaction();
            try
            {
                blnReturn = objDALPortalTransaction.SelectByFKUser(vintFK, ref rdtPortalTransaction);
            }
            catch (SqlException exception)
            {
                blnReturn = false;
                throw exception;
            }
            catch (Exception exception)
            {
                blnReturn = false;
                throw exception;
            }
            return blnReturn;
        }

        /// <summary>
        /// Removes the user's rows in a single data-layer call. The return value is whatever
        /// DeleteByFKUser reports, and errors propagate after the catch blocks.
        /// </summary>
        public bool DeleteRowsByFKUser(int vintFK)
        {
            bool blnReturn = true;
            clsDALPortalTransaction objDALPortalTransaction = new clsDALPortalTransaction();
            try
            {
                blnReturn = objDALPortalTransaction.DeleteByFKUser(vintFK);
            }
            catch (SqlException exception)
            {
                blnReturn = false;
                throw exception;
            }
            catch (Exception exception)
            {
                blnReturn = false;
                throw exception;
            }
            return blnReturn;
        }

        /// <summary>
        /// Fills rdtPortalTransaction by reference with whatever SelectMaxRow returns; which row
        /// counts as the maximum is decided in the data layer.
        /// </summary>
        public bool GetPortalTransactionMaxRow(ref dstPortalTransaction.tblPortalTransactionDataTable rdtPortalTransaction)
        {
            bool blnReturn = true;
            clsDALPortalTransaction objDALPortalTransaction = new clsDALPortalTransaction();
            try
            {
                blnReturn = objDALPortalTransaction.SelectMaxRow(ref rdtPortalTransaction);
            }
            catch (SqlException)
            {
                blnReturn = false;
                throw;
            }
            catch (Exception)
            {
                blnReturn = false;
                throw;
            }
            return blnReturn;
        }
    }
}
