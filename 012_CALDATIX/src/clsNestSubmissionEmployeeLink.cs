/*
 * Business-layer wrapper over clsDALNestSubmissionEmployeeLink for rows that link a nest
 * transaction to an employee. Each public method creates a fresh DAL object, makes one DAL call
 * and hands back its bool, so no state is shared between calls. Reads fill a caller-supplied typed
 * DataTable passed by ref. Deletes work by primary key, by either foreign key, or with no filter
 * argument. InsertRow and UpdateRow run clsNestSubmissionEmployeeLinkValidate first and only reach
 * the DAL when it passes, while SaveRow picks update or insert from the row key and calls the DAL
 * directly. Overloads taking rcnn and rtrn forward them so the write runs on the caller's
 * connection and transaction.
 */
using System;
using System.Collections.Generic;


using BELNETIX;
namespace CALDATIX
{
    /// <summary>
    /// Holds no fields, so every method is independent and can be called in any order, on one
    /// instance or on several.
    /// </summary>
    public class clsNestSubmissionEmployeeLink
    {
        /// <summary>
        /// Fills rdtNestSubmissionEmployeeLink with the row whose key is vintPK through the DAL
        /// SelectRow. The table is passed by ref so the DAL can fill or replace it, and the bool
        /// returned is the DAL's own result, unchanged.
        /// </summary>
        public bool GetNestSubmissionEmployeeLinkRow(int vintPK, ref dstNestSubmissionEmployeeLink.tblNestSubmissionEmployeeLinkDataTable rdtNestSubmissionEmployeeLink)
        {
            // Starting at true has no effect on the result: the try always overwrites it with the
            // DAL result, and each catch rethrows, so the initial value is never returned.
            bool blnOperationSucceededOrNoRowsFound = true;

            clsDALNestSubmissionEmployeeLink objDALNestSubmissionEmployeeLink = new clsDALNestSubmissionEmployeeLink();
            // Both catch blocks rethrow, so any failure reaches the caller as an exception rather
            // than as a false return. The SqlException handler has to come before the general one,
            // because C# rejects a general catch placed ahead of a more specific one.
            try
            {
                blnOperationSucceededOrNoRowsFound = objDALNestSubmissionEmployeeLink.SelectRow(vintPK, ref rdtNestSubmissionEmployeeLink);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnOperationSucceededOrNoRowsFound = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnOperationSucceededOrNoRowsFound = false;
                throw ex;
            }
            return blnOperationSucceededOrNoRowsFound;
        }
        /// <summary>
        /// Loads whatever rows the DAL SelectRows returns into the caller's table. Because the
        /// DAL's bool passes straight through, the DAL alone decides how an empty result is
        /// reported.
        /// </summary>
        public bool GetNestSubmissionEmployeeLinkRows(ref dstNestSubmissionEmployeeLink.tblNestSubmissionEmployeeLinkDataTable rdtNestSubmissionEmployeeLink)
        {
            bool blnOperationSucceededOrNoRowsFound = true;

            clsDALNestSubmissionEmployeeLink objDALNestSubmissionEmployeeLink = new clsDALNestSubmissionEmployeeLink();
            try
            {
                blnOperationSucceededOrNoRowsFound = objDALNestSubmissionEmployeeLink.SelectRows(ref rdtNestSubmissionEmployeeLink);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnOperationSucceededOrNoRowsFound = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnOperationSucceededOrNoRowsFound = false;
                throw ex;
            }
            return blnOperationSucceededOrNoRowsFound;
        }
        /// <summary>
        /// Removes the row whose key is vintPK through the DAL DeleteRow, with no validation or
        /// existence check in this layer.
        /// </summary>
        public bool DeleteNestSubmissionEmployeeLinkRow(int vintPK)
        {
            bool blnOperationSucceededOrNoRowsFound = true;

            clsDALNestSubmissionEmployeeLink objDALNestSubmissionEmployeeLink = new clsDALNestSubmissionEmployeeLink();
            try
            {
                blnOperationSucceededOrNoRowsFound = objDALNestSubmissionEmployeeLink.DeleteRow(vintPK);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnOperationSucceededOrNoRowsFound = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnOperationSucceededOrNoRowsFound = false;
                throw ex;
            }
            return blnOperationSucceededOrNoRowsFound;
        }
        /// <summary>
        /// Calls the DAL DeleteRows with no filter argument, so which rows are removed is decided
        /// entirely inside the DAL.
        /// </summary>
        public bool DeleteNestSubmissionEmployeeLinkRows()
        {
            bool blnOperationSucceededOrNoRowsFound = true;

            clsDALNestSubmissionEmployeeLink objDALNestSubmissionEmployeeLink = new clsDALNestSubmissionEmployeeLink();
            try
            {
                blnOperationSucceededOrNoRowsFound = objDALNestSubmissionEmployeeLink.DeleteRows();
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnOperationSucceededOrNoRowsFound = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnOperationSucceededOrNoRowsFound = false;
                throw ex;
            }
            return blnOperationSucceededOrNoRowsFound;
        }
        /// <summary>
        /// Validates the row first. When ValidateNestSubmissionEmployeeLink returns false, the DAL
        /// is never called, the method returns false, rintPKRowJustInserted keeps the value the
        /// caller passed in, and the validator's messages stay in rlsBLLMessage. When validation
        /// passes, rintPKRowJustInserted is handed by ref to the DAL InsertRow.
        /// </summary>
        public bool InsertRow(dstNestSubmissionEmployeeLink.tblNestSubmissionEmployeeLinkRow vdrNestSubmissionEmployeeLink, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnOperationSucceeded = true;

            clsDALNestSubmissionEmployeeLink objDALNestSubmissionEmployeeLink = new clsDALNestSubmissionEmployeeLink();

            clsNestSubmissionEmployeeLinkValidate objNestSubmissionEmployeeLinkValidate = new clsNestSubmissionEmployeeLinkValidate();
            try
            {
                // Validation runs inside the try, so an exception thrown by the validator reaches
                // the caller the same way a DAL failure does.
                if (objNestSubmissionEmployeeLinkValidate.ValidateNestSubmissionEmployeeLink(vdrNestSubmissionEmployeeLink, ref rlsBLLMessage))
                    blnOperationSucceeded = objDALNestSubmissionEmployeeLink.InsertRow(vdrNestSubmissionEmployeeLink, ref rintPKRowJustInserted);
                else
                    blnOperationSucceeded = false;
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnOperationSucceeded = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnOperationSucceeded = false;
                throw ex;
            }
            return blnOperationSucceeded;
        }
        /// <summary>
        /// Same validate-then-insert flow, but the insert runs on the caller's rcnn and rtrn. This
        /// method neither opens, commits, rolls back nor disposes them, so the caller decides what
        /// happens to the transaction after a false return or an exception.
        /// </summary>
        public bool InsertRow(dstNestSubmissionEmployeeLink.tblNestSubmissionEmployeeLinkRow vdrNestSubmissionEmployeeLink, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnOperationSucceeded = true;

            clsDALNestSubmissionEmployeeLink objDALNestSubmissionEmployeeLink = new clsDALNestSubmissionEmployeeLink();

            clsNestSubmissionEmployeeLinkValidate objNestSubmissionEmployeeLinkValidate = new clsNestSubmissionEmployeeLinkValidate();

            try
            {
                if (objNestSubmissionEmployeeLinkValidate.ValidateNestSubmissionEmployeeLink(vdrNestSubmissionEmployeeLink, ref rlsBLLMessage))
                    blnOperationSucceeded = objDALNestSubmissionEmployeeLink.InsertRow(vdrNestSubmissionEmployeeLink, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                else
                    blnOperationSucceeded = false;
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnOperationSucceeded = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnOperationSucceeded = false;
                throw ex;
            }
            return blnOperationSucceeded;
        }
        /// <summary>
        /// Validates, then passes the whole row to the DAL UpdateRow. When validation fails nothing
        /// reaches the DAL and false is returned, with the reasons left in rlsBLLMessage.
        /// </summary>
        public bool UpdateRow(dstNestSubmissionEmployeeLink.tblNestSubmissionEmployeeLinkRow vdrNestSubmissionEmployeeLink, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnOperationSucceeded = true;

            clsDALNestSubmissionEmployeeLink objDALNestSubmissionEmployeeLink = new clsDALNestSubmissionEmployeeLink();
            clsNestSubmissionEmployeeLinkValidate objNestSubmissionEmployeeLinkValidate = new clsNestSubmissionEmployeeLinkValidate();
            try
            {
                if (objNestSubmissionEmployeeLinkValidate.ValidateNestSubmissionEmployeeLink(vdrNestSubmissionEmployeeLink, ref rlsBLLMessage))
                    blnOperationSucceeded = objDALNestSubmissionEmployeeLink.UpdateRow(vdrNestSubmissionEmployeeLink);
                else
                    blnOperationSucceeded = false;
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnOperationSucceeded = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnOperationSucceeded = false;
                throw ex;
            }
            return blnOperationSucceeded;
        }
        /// <summary>
        /// Transactional update with the same validation gate; the write goes over rcnn inside
        /// rtrn, and a false from the validator leaves the connection and transaction untouched.
        /// </summary>
        public bool UpdateRow(dstNestSubmissionEmployeeLink.tblNestSubmissionEmployeeLinkRow vdrNestSubmissionEmployeeLink, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnOperationSucceeded = true;

            clsDALNestSubmissionEmployeeLink objDALNestSubmissionEmployeeLink = new clsDALNestSubmissionEmployeeLink();
            clsNestSubmissionEmployeeLinkValidate objNestSubmissionEmployeeLinkValidate = new clsNestSubmissionEmployeeLinkValidate();
            try
            {
                if (objNestSubmissionEmployeeLinkValidate.ValidateNestSubmissionEmployeeLink(vdrNestSubmissionEmployeeLink, ref rlsBLLMessage))
                    blnOperationSucceeded = objDALNestSubmissionEmployeeLink.UpdateRow(vdrNestSubmissionEmployeeLink, ref rcnn, ref rtrn);
                else
                    blnOperationSucceeded = false;
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnOperationSucceeded = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnOperationSucceeded = false;
                throw ex;
            }
            return blnOperationSucceeded;
        }
        /// <summary>
        /// Chooses update or insert from lngPKNestEmployeeLink and goes straight to the DAL. Unlike
        /// InsertRow and UpdateRow it does not call the validator, and rlsBLLMessage is accepted
        /// but not read or written here.
        /// </summary>
        public bool SaveRow(dstNestSubmissionEmployeeLink.tblNestSubmissionEmployeeLinkRow vdrNestSubmissionEmployeeLink, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnOperationSucceeded = true;

            clsDALNestSubmissionEmployeeLink objDALNestSubmissionEmployeeLink = new clsDALNestSubmissionEmployeeLink();
            try
            {
                // A positive key sends the row to UpdateRow; zero or a negative key sends it to
                // InsertRow. For example, key 17 calls UpdateRow and leaves rintPKRowJustInserted
                // as the caller set it, while key 0 or -3 calls InsertRow, which receives
                // rintPKRowJustInserted by ref.
                if (vdrNestSubmissionEmployeeLink.lngPKNestEmployeeLink > 0)
                    blnOperationSucceeded = objDALNestSubmissionEmployeeLink.UpdateRow(vdrNestSubmissionEmployeeLink);
                else
                    blnOperationSucceeded = objDALNestSubmissionEmployeeLink.InsertRow(vdrNestSubmissionEmployeeLink, ref rintPKRowJustInserted);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnOperationSucceeded = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnOperationSucceeded = false;
                throw ex;
            }
            return blnOperationSucceeded;
        }
        /// <summary>
        /// Transactional SaveRow with the same key test and no validator call; both branches
        /// forward rcnn and rtrn, so either write lands in the caller's transaction.
        /// </summary>
        public bool SaveRow(dstNestSubmissionEmployeeLink.tblNestSubmissionEmployeeLinkRow vdrNestSubmissionEmployeeLink, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnOperationSucceeded = true;

            clsDALNestSubmissionEmployeeLink objDALNestSubmissionEmployeeLink = new clsDALNestSubmissionEmployeeLink();
            try
            {
                if (vdrNestSubmissionEmployeeLink.lngPKNestEmployeeLink > 0)
                    blnOperationSucceeded = objDALNestSubmissionEmployeeLink.UpdateRow(vdrNestSubmissionEmployeeLink, ref rcnn, ref rtrn);
                else
                    blnOperationSucceeded = objDALNestSubmissionEmployeeLink.InsertRow(vdrNestSubmissionEmployeeLink, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnOperationSucceeded = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnOperationSucceeded = false;
                throw ex;
            }
            return blnOperationSucceeded;
        }
        /// <summary>
        /// Loads rows matching vintFK through SelectByFKNestTransaction into the caller's table and
        /// returns the DAL bool as is.
        /// </summary>
        public bool GetRowsByFKNestTransaction(int vintFK, ref dstNestSubmissionEmployeeLink.tblNestSubmissionEmployeeLinkDataTable rdtNestSubmissionEmployeeLink)
        {
            bool blnOperationSucceededOrNoRowsFound = true;

            clsDALNestSubmissionEmployeeLink objDALNestSubmissionEmployeeLink = new clsDALNestSubmissionEmployeeLink();
            try
            {
                blnOperationSucceededOrNoRowsFound = objDALNestSubmissionEmployeeLink.SelectByFKNestTransaction(vintFK, ref rdtNestSubmissionEmployeeLink);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnOperationSucceededOrNoRowsFound = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnOperationSucceededOrNoRowsFound = false;
                throw ex;
            }
            return blnOperationSucceededOrNoRowsFound;
        }
        /// <summary>
        /// Counterpart of GetRowsByFKNestTransaction that filters through SelectByFKEmployee
        /// instead, with the same ref table and pass-through result.
        /// </summary>
        public bool GetRowsByFKEmployee(int vintFK, ref dstNestSubmissionEmployeeLink.tblNestSubmissionEmployeeLinkDataTable rdtNestSubmissionEmployeeLink)
        {
            bool blnOperationSucceededOrNoRowsFound = true;

            clsDALNestSubmissionEmployeeLink objDALNestSubmissionEmployeeLink = new clsDALNestSubmissionEmployeeLink();
            try
            {
                blnOperationSucceededOrNoRowsFound = objDALNestSubmissionEmployeeLink.SelectByFKEmployee(vintFK, ref rdtNestSubmissionEmployeeLink);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnOperationSucceededOrNoRowsFound = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnOperationSucceededOrNoRowsFound = false;
                throw ex;
            }
            return blnOperationSucceededOrNoRowsFound;
        }
        /// <summary>
        /// Deletes through DeleteByFKNestTransaction, so the rows removed are whichever ones the
        /// DAL matches to vintFK.
        /// </summary>
        public bool DeleteRowsByFKNestTransaction(int vintFK)
        {
            bool blnOperationSucceededOrNoRowsFound = true;

            clsDALNestSubmissionEmployeeLink objDALNestSubmissionEmployeeLink = new clsDALNestSubmissionEmployeeLink();
            try
            {
                blnOperationSucceededOrNoRowsFound = objDALNestSubmissionEmployeeLink.DeleteByFKNestTransaction(vintFK);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnOperationSucceededOrNoRowsFound = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnOperationSucceededOrNoRowsFound = false;
                throw ex;
            }
            return blnOperationSucceededOrNoRowsFound;
        }
        /// <summary>
        /// Deletes through DeleteByFKEmployee by vintFK. Like every method here, it rethrows
        /// failures rather than turning them into a false return.
        /// </summary>
        public bool DeleteRowsByFKEmployee(int vintFK)
        {
            bool blnOperationSucceededOrNoRowsFound = true;

            clsDALNestSubmissionEmployeeLink objDALNestSubmissionEmployeeLink = new clsDALNestSubmissionEmployeeLink();
            try
            {
                blnOperationSucceededOrNoRowsFound = objDALNestSubmissionEmployeeLink.DeleteByFKEmployee(vintFK);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnOperationSucceededOrNoRowsFound = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnOperationSucceededOrNoRowsFound = false;
                throw ex;
            }
            return blnOperationSucceededOrNoRowsFound;
        }

    }
}
