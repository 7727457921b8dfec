/*
 * Business-layer wrapper for batch number rows: each method creates a new clsDALBatchNumber,
 * forwards its arguments to the matching data access call and returns that call's bool. InsertRow
 * and UpdateRow first run clsBatchNumberValidate and reach the database only when it returns true,
 * sharing the caller's message list by ref. SaveRow picks update or insert from the row's primary
 * key and skips validation. Each write also has an overload that passes a caller-owned connection
 * and transaction by ref, so several writes can share one transaction that the caller commits or
 * rolls back. Errors are rethrown instead of becoming a false result.
 */
using System;
using System.Collections.Generic;
using System.Web;
using BELNETIX;
using System.Data.SqlClient;

namespace CALDATIX
{
    public class clsBatchNumber
    {
        /// <summary>
        /// Fills the caller's table with the row keyed by vintPK. The table is passed by ref so the
        /// data access layer can fill it, and the result is whatever SelectRow returns.
        /// </summary>
        public bool GetBatchNumberRow(int vintPK, ref dstBatchNumber.tblBatchNumberDataTable rdtBatchNumber)
        {
            bool blnRes = true;

            // A new data access object is created on every call, so no state carries over between
            // calls on this class.
            clsDALBatchNumber clsDALBatchNumber = new clsDALBatchNumber();

            try
            {
                blnRes = clsDALBatchNumber.SelectRow(vintPK, ref rdtBatchNumber);
            }

            catch (SqlException SQLex)
            {
                //Error on sql while selecting BatchNumber by primary key
                blnRes = false;
                // Rethrowing hands the SqlException to the caller, so a database error reaches the
                // caller as an exception and never as a false return.
                throw SQLex;

            }
            catch (Exception ex)
            {
                //General error while selecting BatchNumber by primary key
                blnRes = false;
                throw ex;
            }
            return blnRes;
        }

        /// <summary>
        /// Loads every batch number row into the caller's table through SelectRows. The bool comes
        /// straight from the data access layer.
        /// </summary>
        public bool GetBatchNumberRows(ref dstBatchNumber.tblBatchNumberDataTable rdtBatchNumber)
        {
            bool blnRes = true;

            clsDALBatchNumber clsDALBatchNumber = new clsDALBatchNumber();

            try
            {
                blnRes = clsDALBatchNumber.SelectRows(ref rdtBatchNumber);
            }

            catch (SqlException SQLex)
            {
                //Error on sql while selecting all BatchNumbers
                blnRes = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                //General error while selecting all BatchNumbers
                blnRes = false;
                throw ex;
            }
            return blnRes;
        }

        /// <summary>
        /// Deletes the one row keyed by vintPK. This method adds no check of its own, so a key that
        /// matches nothing is reported however DeleteRow reports it.
        /// </summary>
        public bool DeleteBatchNumberRow(int vintPK)
        {
            bool blnRes = true;

            clsDALBatchNumber clsDALBatchNumber = new clsDALBatchNumber();

            try
            {

                blnRes = clsDALBatchNumber.DeleteRow(vintPK);

            }

            catch (SqlException SQLex)
            {
                //Error on sql while deleting BatchNumber
                blnRes = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                //General error while deleting BatchNumber
                blnRes = false;
                throw ex;
            }
            return blnRes;
        }

        /// <summary>
        /// Removes all batch number rows with no filter, so call it only when the whole table is
        /// meant to be cleared.
        /// </summary>
        public bool DeleteBatchNumberRows()
        {
            bool blnRes = true;

            clsDALBatchNumber clsDALBatchNumber = new clsDALBatchNumber();

            try
            {
                blnRes = clsDALBatchNumber.DeleteRows();
            }

            catch (SqlException SQLex)
            {
                //Error on sql while deleting BatchNumber
                blnRes = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                //General error while deleting BatchNumber
                blnRes = false;
                throw ex;
            }
            return blnRes;
        }

        /// <summary>
        /// Validates first, then inserts without a caller transaction. If validation fails, the
        /// result is false, the database is not touched and rintPKRowJustInserted keeps the value
        /// the caller passed in.
        /// </summary>
        public bool InsertRow(dstBatchNumber.tblBatchNumberRow vdrBatchNumber, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRes = true;

            clsDALBatchNumber clsDALBatchNumber = new clsDALBatchNumber();
            clsBatchNumberValidate clsBatchNumberValidate = new clsBatchNumberValidate();

            try
            {

                // The message list is passed by ref, so whatever validation adds is visible to the
                // caller after a false result.
                if (clsBatchNumberValidate.ValidateBatchNumber(vdrBatchNumber, ref rlsBLLMessage))
                {
                    // The new key is handed back only through rintPKRowJustInserted; the bool only
                    // reports whether the insert succeeded.
                    blnRes = clsDALBatchNumber.InsertRow(vdrBatchNumber, ref rintPKRowJustInserted);
                }
                else
                {
                    blnRes = false;
                }
            }
            catch (SqlException SQLex)
            {
                //Error on sql while inserting BatchNumber
                blnRes = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                //General error while inserting BatchNumber
                blnRes = false;
                throw ex;
            }
            return blnRes;
        }

        /// <summary>
        /// Works like the plain InsertRow but runs the insert on the caller's connection and
        /// transaction. This method never opens, commits or rolls back, so the caller must end the
        /// transaction after all related writes.
        /// </summary>
        public bool InsertRow(dstBatchNumber.tblBatchNumberRow vdrBatchNumber, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRes = true;

            clsDALBatchNumber clsDALBatchNumber = new clsDALBatchNumber();
            clsBatchNumberValidate clsBatchNumberValidate = new clsBatchNumberValidate();

            try
            {

                if (clsBatchNumberValidate.ValidateBatchNumber(vdrBatchNumber, ref rlsBLLMessage))
                {
                    blnRes = clsDALBatchNumber.InsertRow(vdrBatchNumber, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRes = false;
                }
            }
            catch (SqlException SQLex)
            {
                //Error on sql while inserting BatchNumber
                blnRes = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                //General error while inserting BatchNumber
                blnRes = false;
                throw ex;
            }
            return blnRes;
        }

        /// <summary>
        /// Validates and updates the row outside any caller transaction. A failed validation gives
        /// false and makes no database call.
        /// </summary>
        public bool UpdateRow(dstBatchNumber.tblBatchNumberRow vdrBatchNumber, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRes = true;

            clsDALBatchNumber clsDALBatchNumber = new clsDALBatchNumber();
            clsBatchNumberValidate clsBatchNumberValidate = new clsBatchNumberValidate();

            try
            {

                if (clsBatchNumberValidate.ValidateBatchNumber(vdrBatchNumber, ref rlsBLLMessage))
                {
                    blnRes = clsDALBatchNumber.UpdateRow(vdrBatchNumber);

                }
                else
                {
                    blnRes = false;
                }
            }
            catch (SqlException SQLex)
            {
                //Error on sql while updating BatchNumber
                blnRes = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                //General error while updating BatchNumber
                blnRes = false;
                throw ex;
            }
            return blnRes;
        }

        /// <summary>
        /// Transactional update: the connection and transaction pass by ref to the data access
        /// layer, and ending the transaction stays the caller's job.
        /// </summary>
        public bool UpdateRow(dstBatchNumber.tblBatchNumberRow vdrBatchNumber, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRes = true;

            clsDALBatchNumber clsDALBatchNumber = new clsDALBatchNumber();
            clsBatchNumberValidate clsBatchNumberValidate = new clsBatchNumberValidate();

            try
            {

                if (clsBatchNumberValidate.ValidateBatchNumber(vdrBatchNumber, ref rlsBLLMessage))
                {
                    blnRes = clsDALBatchNumber.UpdateRow(vdrBatchNumber, ref rcnn, ref rtrn);

                }
                else
                {
                    blnRes = false;
                }
            }
            catch (SqlException SQLex)
            {
                //Error on sql while updating BatchNumber
                blnRes = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                //General error while updating BatchNumber
                blnRes = false;
                throw ex;
            }
            return blnRes;
        }

        /// <summary>
        /// Saves without a validation step: the primary key alone decides between update and
        /// insert, unlike InsertRow and UpdateRow.
        /// </summary>
        public bool SaveRow(dstBatchNumber.tblBatchNumberRow vdrBatchNumber, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRes = true;

            clsDALBatchNumber clsDALBatchNumber = new clsDALBatchNumber();

            try
            {

                // Example: lngPKBatchNumber 42 updates row 42. A key of 0 or any negative value is
                // treated as a new row and inserted, and only that path passes
                // rintPKRowJustInserted on.
                if (vdrBatchNumber.lngPKBatchNumber > 0)
                {
                    blnRes = clsDALBatchNumber.UpdateRow(vdrBatchNumber);
                }
                else
                {
                    blnRes = clsDALBatchNumber.InsertRow(vdrBatchNumber, ref rintPKRowJustInserted);
                }


            }
            catch (SqlException SQLex)
            {
                //Error on sql while saving BatchNumber
                blnRes = false;
                throw SQLex;

            }
            catch (Exception ex)
            {
                //General error while saving BatchNumber
                blnRes = false;
                throw ex;
            }
            return blnRes;
        }

        /// <summary>
        /// Transactional form of SaveRow. It uses the same key rule, and both paths run on the
        /// caller's connection and transaction.
        /// </summary>
        public bool SaveRow(dstBatchNumber.tblBatchNumberRow vdrBatchNumber, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRes = true;

            clsDALBatchNumber clsDALBatchNumber = new clsDALBatchNumber();

            try
            {

                if (vdrBatchNumber.lngPKBatchNumber > 0)
                {
                    blnRes = clsDALBatchNumber.UpdateRow(vdrBatchNumber, ref rcnn, ref rtrn);
                }
                else
                {
                    // Insert path inside the caller's transaction; the key written to
                    // rintPKRowJustInserted belongs to a row that is not yet committed.
                    blnRes = clsDALBatchNumber.InsertRow(vdrBatchNumber, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }


            }
            catch (SqlException SQLex)
            {
                //Error on sql while saving BatchNumber
                blnRes = false;
                throw SQLex;

            }
            catch (Exception ex)
            {
                //General error while saving BatchNumber
                blnRes = false;
                throw ex;
            }
            return blnRes;
        }

    }
}
