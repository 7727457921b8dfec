namespace CALDATIX
{
    using BELNETIX;
    using DraleRix;
    using System;
    using System.Collections.Generic;
    using System.Data.SqlClient;

    /// <summary>
    /// Business-layer wrapper over clsDALPortalTransaction, built the same way as the EPS status
    /// class: DAL bool result passed through, exceptions rethrown.
    /// </summary>
    public class clsPortalTransaction
    {
        public bool GetPortalTransactionRow(int vintPK, ref dstPortalTransaction.tblPortalTransactionDataTable rdtPortalTransaction)
        {
            bool flag = true;
            clsDALPortalTransaction transaction = new clsDALPortalTransaction();
            try
            {
                flag = transaction.SelectRow(vintPK, ref rdtPortalTransaction);
            }
            catch (SqlException exception)
            {
                flag = false;
                throw exception;
            }
            catch (Exception exception2)
            {
                flag = false;
                throw exception2;
            }
            return flag;
        }

        public bool GetPortalTransactionRows(ref dstPortalTransaction.tblPortalTransactionDataTable rdtPortalTransaction)
        {
            bool flag = true;
            clsDALPortalTransaction transaction = new clsDALPortalTransaction();
            try
            {
                flag = transaction.SelectRows(ref rdtPortalTransaction);
            }
            catch (SqlException exception)
            {
                flag = false;
                throw exception;
            }
            catch (Exception exception2)
            {
                flag = false;
                throw exception2;
            }
            return flag;
        }

        public bool DeletePortalTransactionRow(int vintPK)
        {
            bool flag = true;
            clsDALPortalTransaction transaction = new clsDALPortalTransaction();
            try
            {
                flag = transaction.DeleteRow(vintPK);
            }
            catch (SqlException exception)
            {
                flag = false;
                throw exception;
            }
            catch (Exception exception2)
            {
                flag = false;
                throw exception2;
            }
            return flag;
        }

        /// <summary>
        /// Deletes all portal transaction rows; there is no filter or confirmation at this level.
        /// </summary>
        public bool DeletePortalTransactionRows()
        {
            bool flag = true;
            clsDALPortalTransaction transaction = new clsDALPortalTransaction();
            try
            {
                flag = transaction.DeleteRows();
            }
            catch (SqlException exception)
            {
                flag = false;
                throw exception;
            }
            catch (Exception exception2)
            {
                flag = false;
                throw exception2;
            }
            return flag;
        }

        /// <summary>
        /// Validates with clsPortalTransactionValidate first; only a passing row reaches the DAL
        /// insert.
        /// </summary>
        public bool InsertRow(dstPortalTransaction.tblPortalTransactionRow vdrPortalTransaction, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool flag = true;
            clsDALPortalTransaction transaction = new clsDALPortalTransaction();
            clsPortalTransactionValidate validate = new clsPortalTransactionValidate();
            try
            {
                if (validate.ValidatePortalTransaction(vdrPortalTransaction, ref rlsBLLMessage))
                {
                    flag = transaction.InsertRow(vdrPortalTransaction, ref rintPKRowJustInserted);
                }
                else
                {
                    flag = false;
                }
            }
            catch (SqlException exception)
            {
                flag = false;
                throw exception;
            }
            catch (Exception exception2)
            {
                flag = false;
                throw exception2;
            }
            return flag;
        }

        /// <summary>
        /// Uses the caller's open connection and transaction; this method neither commits nor rolls
        /// back.
        /// </summary>
        public bool InsertRow(dstPortalTransaction.tblPortalTransactionRow vdrPortalTransaction, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool flag = true;
            clsDALPortalTransaction transaction = new clsDALPortalTransaction();
            clsPortalTransactionValidate validate = new clsPortalTransactionValidate();
            try
            {
                if (validate.ValidatePortalTransaction(vdrPortalTransaction, ref rlsBLLMessage))
                {
                    flag = transaction.InsertRow(vdrPortalTransaction, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    flag = false;
                }
            }
            catch (SqlException exception)
            {
                flag = false;
                throw exception;
            }
            catch (Exception exception2)
            {
                flag = false;
                throw exception2;
            }
            return flag;
        }

        /// <summary>
        /// A failed validation returns false without touching the database.
        /// </summary>
        public bool UpdateRow(dstPortalTransaction.tblPortalTransactionRow vdrPortalTransaction, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool flag = true;
            clsDALPortalTransaction transaction = new clsDALPortalTransaction();
            clsPortalTransactionValidate validate = new clsPortalTransactionValidate();
            try
            {
                if (validate.ValidatePortalTransaction(vdrPortalTransaction, ref rlsBLLMessage))
                {
                    flag = transaction.UpdateRow(vdrPortalTransaction);
                }
                else
                {
                    flag = false;
                }
            }
            catch (SqlException exception)
            {
                flag = false;
                throw exception;
            }
            catch (Exception exception2)
            {
                flag = false;
                throw exception2;
            }
            return flag;
        }

        public bool UpdateRow(dstPortalTransaction.tblPortalTransactionRow vdrPortalTransaction, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool flag = true;
            clsDALPortalTransaction transaction = new clsDALPortalTransaction();
            clsPortalTransactionValidate validate = new clsPortalTransactionValidate();
            try
            {
                if (validate.ValidatePortalTransaction(vdrPortalTransaction, ref rlsBLLMessage))
                {
                    flag = transaction.UpdateRow(vdrPortalTransaction, ref rcnn, ref rtrn);
                }
                else
                {
                    flag = false;
                }
            }
            catch (SqlException exception)
            {
                flag = false;
                throw exception;
            }
            catch (Exception exception2)
            {
                flag = false;
                throw exception2;
            }
            return flag;
        }

        /// <summary>
        /// Insert-or-update keyed on lngPKPortalTransaction greater than zero; no validation runs
        /// and rlsBLLMessage is not used.
        /// </summary>
        public bool SaveRow(dstPortalTransaction.tblPortalTransactionRow vdrPortalTransaction, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool flag = true;
            clsDALPortalTransaction transaction = new clsDALPortalTransaction();
            try
            {
                if (vdrPortalTransaction.lngPKPortalTransaction > 0L)
                {
                    flag = transaction.UpdateRow(vdrPortalTransaction);
                }
                else
                {
                    flag = transaction.InsertRow(vdrPortalTransaction, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException exception)
            {
                flag = false;
                throw exception;
            }
            catch (Exception exception2)
            {
                flag = false;
                throw exception2;
            }
            return flag;
        }

        /// <summary>
        /// Transactional SaveRow; the insert path sets rintPKRowJustInserted, the update path
        /// leaves it as passed.
        /// </summary>
        public bool SaveRow(dstPortalTransaction.tblPortalTransactionRow vdrPortalTransaction, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool flag = true;
            clsDALPortalTransaction transaction = new clsDALPortalTransaction();
            try
            {
                if (vdrPortalTransaction.lngPKPortalTransaction > 0L)
                {
                    flag = transaction.UpdateRow(vdrPortalTransaction, ref rcnn, ref rtrn);
                }
                else
                {
                    flag = transaction.InsertRow(vdrPortalTransaction, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException exception)
            {
                flag = false;
                throw exception;
            }
            catch (Exception exception2)
            {
                flag = false;
                throw exception2;
            }
            return flag;
        }

        public bool GetRowsByFKUser(int vintFK, ref dstPortalTransaction.tblPortalTransactionDataTable rdtPortalTransaction)
        {
            bool flag = true;
            clsDALPortalTransaction transaction = new clsDALPortalTransaction();
            try
            {
                flag = transaction.SelectByFKUser(vintFK, ref rdtPortalTransaction);
            }
            catch (SqlException exception)
            {
                flag = false;
                throw exception;
            }
            catch (Exception exception2)
            {
                flag = false;
                throw exception2;
            }
            return flag;
        }

        public bool DeleteRowsByFKUser(int vintFK)
        {
            bool flag = true;
            clsDALPortalTransaction transaction = new clsDALPortalTransaction();
            try
            {
                flag = transaction.DeleteByFKUser(vintFK);
            }
            catch (SqlException exception)
            {
                flag = false;
                throw exception;
            }
            catch (Exception exception2)
            {
                flag = false;
                throw exception2;
            }
            return flag;
        }

        /// <summary>
        /// Fills the table with whatever row the DAL treats as the maximum one.
        /// </summary>
        public bool GetPortalTransactionMaxRow(ref dstPortalTransaction.tblPortalTransactionDataTable rdtPortalTransaction)
        {
            bool flag = true;
            clsDALPortalTransaction transaction = new clsDALPortalTransaction();
            try
            {
                flag = transaction.SelectMaxRow(ref rdtPortalTransaction);
            }
            catch (SqlException)
            {
                flag = false;
                // Bare "throw" keeps the original stack trace, unlike the "throw exception" form
                // used elsewhere in this file.
                throw;
            }
            catch (Exception)
            {
                flag = false;
                throw;
            }
            return flag;
        }
    }
}
