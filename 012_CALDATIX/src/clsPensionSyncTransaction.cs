using System.Data.SqlClient;
using System;
using System.Collections.Generic;
using BELNETIX;

namespace CALDATIX
{
    /// <summary>
    /// Wrapper over clsDALPensionSyncTransaction. Each call builds its own DAL object. Exceptions
    /// are rethrown, and false comes only from the DAL or validation.
    /// </summary>
    public class clsPensionSyncTransaction
    {
        #region Selection

        /// <summary>
        /// Despite its name, vintPK is passed as a company key, so this may return several rows for
        /// one company.
        /// </summary>
        public bool GetPensionSyncTransactionRowByPKCompany(int vintPK, ref dstPensionSyncTransaction.tblPensionSyncTransactionDataTable rdtPensionSyncTransaction)
        {
            // The DAL result replaces this initial true before it is returned.
            bool blnSuccessful = true;

            try
            {
                clsDALPensionSyncTransaction objDALPensionSyncTransaction = new clsDALPensionSyncTransaction();
                blnSuccessful = objDALPensionSyncTransaction.SelectRowByPKCompany( vintPK, ref rdtPensionSyncTransaction );
            }
            catch (SqlException e)
            {
                blnSuccessful = false;
                // The caller must handle the rethrown exception, because the false above is never
                // returned on this path.
                throw (e);
            }
            catch (Exception e)
            {
                blnSuccessful = false;
                throw (e);
            }

            return blnSuccessful;
        }


        /// <summary>
        /// This selects transactions still pending for one company and pay period. vintPayWM and
        /// vintFKLUPayFrequency are passed to the DAL together with the company key.
        /// </summary>
        public bool GetPendingPensionSyncTransactionByCompanyPayPeriod( int vintPKCompany, int vintPayWM, int vintFKLUPayFrequency, ref dstPensionSyncTransaction.tblPensionSyncTransactionDataTable rdtPensionSyncTransaction)
        {
            bool blnSuccessful = true;

            try
            {
                clsDALPensionSyncTransaction objDALPensionSyncTransaction = new clsDALPensionSyncTransaction();
                // The parameter order must match the DAL signature: company, then pay week or
                // month, then frequency.
                blnSuccessful = objDALPensionSyncTransaction.SelectPendingPensionSyncTransactionByCompanyPayPeriod( vintPKCompany, vintPayWM, vintFKLUPayFrequency, ref rdtPensionSyncTransaction );
            }
            catch (SqlException e)
            {
                blnSuccessful = false;
                throw (e);
            }
            catch (Exception e)
            {
                blnSuccessful = false;
                throw (e);
            }

            return blnSuccessful;
        }

        /// <summary>
        /// The status is passed as a plain int. It must match whatever values the DAL or database
        /// use for the status enum.
        /// </summary>
        public bool GetPensionSyncTransactionByStatus(int vintenmStatus, ref dstxPensionSyncPayPeriodTransaction.spxSelectPensionSyncTransactionByStatusDataTable rdtPensionSyncTransaction)
        {
            bool blnSuccessful = true;

            try
            {
                clsDALPensionSyncTransaction objDALPensionSyncTransaction = new clsDALPensionSyncTransaction();
                // This fills a stored-procedure result table from a separate dataset type, not
                // tblPensionSyncTransaction.
                blnSuccessful = objDALPensionSyncTransaction.SelectPendingPensionSyncTransactionByStatus( vintenmStatus, ref rdtPensionSyncTransaction );
            }
            catch (SqlException e)
            {
                blnSuccessful = false;
                throw (e);
            }
            catch (Exception e)
            {
                blnSuccessful = false;
                throw (e);
            }

            return blnSuccessful;
        }

        /// <summary>
        /// This marks only the membership submission of one transaction as successful. It runs
        /// outside any transaction.
        /// </summary>
        public bool UpdatePensionSyncMembershipSubmissionSuccessStatus(int vintPKPensionSyncTransaction)
        {
            bool blnSuccessful = true;

            try
            {
                clsDALPensionSyncTransaction objDALPensionSyncTransaction = new clsDALPensionSyncTransaction();
                // The success flag is set in the DAL. This layer adds no check that the
                // transaction exists or is pending.
                blnSuccessful = objDALPensionSyncTransaction.UpdatePensionSyncMembershipSubmissionSuccessStatus(vintPKPensionSyncTransaction);
            }
            catch (SqlException e)
            {
                blnSuccessful = false;
                throw (e);
            }
            catch (Exception e)
            {
                blnSuccessful = false;
                throw (e);
            }

            return blnSuccessful;
        }

        /// <summary>
        /// This is the contribution counterpart of the membership update above. The two are set by
        /// separate calls, so one can succeed without the other.
        /// </summary>
        public bool UpdatePensionSyncContributionSubmissionSuccessStatus(int vintPKPensionSyncTransaction)
        {
            bool blnSuccessful = true;

            try
            {
                clsDALPensionSyncTransaction objDALPensionSyncTransaction = new clsDALPensionSyncTransaction();
                // This is not wrapped in a transaction, and a failure leaves the membership status
                // as it was.
                blnSuccessful = objDALPensionSyncTransaction.UpdatePensionSyncContributionSubmissionSuccessStatus(vintPKPensionSyncTransaction);
            }
            catch (SqlException e)
            {
                blnSuccessful = false;
                throw (e);
            }
            catch (Exception e)
            {
                blnSuccessful = false;
                throw (e);
            }

            return blnSuccessful;
        }

        /// <summary>
        /// Select a row from the PensionSyncTransaction Table
        /// </summary>
        /// <param name="vintPK">Primary Key of the row to select</param>
        /// <param name="rdtPensionSyncTransaction">An empty strongly typed data table reference to accept the selected data</param>
        /// <returns>True - Successful | False - Fail. The rdsPensionSyncTransaction will have the selected row</returns>
        public bool GetPensionSyncTransactionRow(int vintPK, ref dstPensionSyncTransaction.tblPensionSyncTransactionDataTable rdtPensionSyncTransaction)
        {
            bool blnSuccessful = true;
            
            try
            {
                clsDALPensionSyncTransaction objDALPensionSyncTransaction = new clsDALPensionSyncTransaction();
                // This selects by the transaction's own primary key, unlike the company-keyed
                // selection above.
                blnSuccessful = objDALPensionSyncTransaction.SelectRow(vintPK, ref rdtPensionSyncTransaction);
            }
            catch(SqlException e)
            {
                blnSuccessful = false;
                throw (e);
            }
            catch(Exception e)
            {
                blnSuccessful = false;
                throw (e);
            }

            return blnSuccessful;
        }

        /// <summary>
        /// Select rows from the PensionSyncTransaction Table
        /// </summary>
        /// <param name="rdsPensionSyncTransaction">An empty strongly typed data table reference to accept the selected data</param>
        /// <returns>True - Successful | False - Fail. The rdsPensionSyncTransaction will have the selected rows</returns>
        public bool GetPensionSyncTransactionRows(ref dstPensionSyncTransaction.tblPensionSyncTransactionDataTable rdtPensionSyncTransaction)
        {
            bool blnSuccessful = true;

            try
            {
                clsDALPensionSyncTransaction objDALPensionSyncTransaction = new clsDALPensionSyncTransaction();
                // This loads every PensionSyncTransaction row with no filter.
                blnSuccessful = objDALPensionSyncTransaction.SelectRows(ref rdtPensionSyncTransaction);
            }
            catch(SqlException e)
            {
                blnSuccessful = false;
                throw (e);
            }
            catch(Exception e)
            {
                blnSuccessful = false;
                throw (e);
            }

            return blnSuccessful;
        }
        #endregion Selection

        #region Deletion

        /// <summary>
        /// Delete the specified row from PensionSyncTransaction Table
        /// </summary>
        /// <param name="vintPK">Primary Key for PensionSyncTransaction Table</param>
        /// <returns>True - Successful | False - Fail</returns>
        ///         
        public bool DeletePensionSyncTransactionRow(int vintPK)
        {
            bool blnSuccessful = true;

            try
            {
                clsDALPensionSyncTransaction objDALPensionSyncTransaction = new clsDALPensionSyncTransaction();
                // This deletes a single row by primary key. There is no transaction overload for
                // deletes.
                blnSuccessful = objDALPensionSyncTransaction.DeleteRow(vintPK);
            }
            catch(SqlException e)
            {
                blnSuccessful = false;
                throw (e);
            }
            catch(Exception e)
            {
                blnSuccessful = false;
                throw (e);
            }

            return blnSuccessful;
        }

        /// <summary>
        /// Delete all rows from the PensionSyncTransaction Table
        /// </summary>
        /// <returns>True - Successful | False - Fail</returns>
        public bool DeletePensionSyncTransactionRows()
        {
            bool blnSuccessful = true;

            try
            {
                clsDALPensionSyncTransaction objDALPensionSyncTransaction = new clsDALPensionSyncTransaction();
                // This removes every row in the table, whatever the company or status.
                blnSuccessful = objDALPensionSyncTransaction.DeleteRows();
            }
            catch(SqlException e)
            {
                blnSuccessful = false;
                throw (e);
            }
            catch(Exception e)
            {
                blnSuccessful = false;
                throw (e);
            }

            return blnSuccessful;
        }
        #endregion Deletion

        #region Insertion

        /// <summary>
        /// Insert data as a new row into the PensionSyncTransaction Table
        /// </summary>
        /// <param name="vdrPensionSyncTransaction">Data to insert as a row</param>
        /// <param name="rintPKRowJustInserted">Primary Key of the Row just inserted</param>
        /// <param name="rlsBLLMessage">Message list object for passing back messages generated during validation during this call</param>
        /// <returns>True - Successful | False - Fail</returns>
        public bool InsertRow(dstPensionSyncTransaction.tblPensionSyncTransactionRow vdrPensionSyncTransaction, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccessful = true;

            try
            {
                clsDALPensionSyncTransaction objDALPensionSyncTransaction = new clsDALPensionSyncTransaction();
                // A new validator is created per call, and its messages are appended to the
                // caller's list.
                clsPensionSyncTransactionValidate objValidation = new clsPensionSyncTransactionValidate();
                
                //Validate the data
                if (objValidation.ValidatePensionSyncTransaction(vdrPensionSyncTransaction, ref rlsBLLMessage) == true)
                    //Insert the data
                    blnSuccessful = objDALPensionSyncTransaction.InsertRow(vdrPensionSyncTransaction, ref rintPKRowJustInserted);
                else
                    blnSuccessful = false;
            }
            catch(SqlException e)
            {
                blnSuccessful = false;
                throw (e);
            }
            catch(Exception e)
            {
                blnSuccessful = false;
                throw (e);
            }

            return blnSuccessful;
        }

        /// <summary>
        /// Insert data as a new row into the PensionSyncTransaction Table - This overload enables later 
        /// rollback of data if part of a transaction
        /// </summary>
        /// <param name="vdrPensionSyncTransaction">Data to insert as a row</param>
        /// <param name="rintPKRowJustInserted">Primary Key of the Row just inserted</param>
        /// <param name="rlsBLLMessage">Message list object for passing back messages generated during validation during this call</param>
        /// <param name="rcnn">Ref. connection object for managing DB connections during a transaction</param>
        /// <param name="rtrn">Ref. transaction object for managing rollback of a transaction</param>
        /// <returns>True - Successful | False - Fail</returns>
        public bool InsertRow(dstPensionSyncTransaction.tblPensionSyncTransactionRow vdrPensionSyncTransaction, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccessful = true;

            try
            {
                clsDALPensionSyncTransaction objDALPensionSyncTransaction = new clsDALPensionSyncTransaction();
                clsPensionSyncTransactionValidate objValidation = new clsPensionSyncTransactionValidate();

                //Validate the data
                if (objValidation.ValidatePensionSyncTransaction(vdrPensionSyncTransaction, ref rlsBLLMessage) == true)
                    //Insert the data
                    blnSuccessful = objDALPensionSyncTransaction.InsertRow(vdrPensionSyncTransaction, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                else
                    blnSuccessful = false;
            }
            catch(SqlException e)
            {
                blnSuccessful = false;
                throw (e);
            }
            catch(Exception e)
            {
                blnSuccessful = false;
                throw (e);
            }

            return blnSuccessful;
        }
        #endregion Insertion

        #region Updating

        /// <summary>
        /// Update a row in the PensionSyncTransaction Table
        /// </summary>
        /// <param name="vdrPensionSyncTransaction">Data to be updated in the Table</param>
        /// <param name="rlsBLLMessage">Message list object for passing back messages generated during validation during this call</param>
        /// <returns>True - Successful | False - Fail</returns>
        public bool UpdateRow(dstPensionSyncTransaction.tblPensionSyncTransactionRow vdrPensionSyncTransaction, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccessful = true;

            try
            {
                clsDALPensionSyncTransaction objDALPensionSyncTransaction = new clsDALPensionSyncTransaction();
                clsPensionSyncTransactionValidate objValidation = new clsPensionSyncTransactionValidate();

                //Validate the data
                if (objValidation.ValidatePensionSyncTransaction(vdrPensionSyncTransaction, ref rlsBLLMessage) == true)
                    //Update the data
                    blnSuccessful = objDALPensionSyncTransaction.UpdateRow(vdrPensionSyncTransaction);
                else
                    blnSuccessful = false;
            }
            catch(SqlException e)
            {
                blnSuccessful = false;
                throw (e);
            }
            catch(Exception e)
            {
                blnSuccessful = false;
                throw (e);
            }

            return blnSuccessful;
        }

        /// <summary>
        /// Update a row in the PensionSyncTransaction Table - This overload enables later 
        /// rollback of data if part of a transaction
        /// </summary>
        /// <param name="vdrPensionSyncTransaction">Data to be updated in the Table</param>
        /// <param name="rlsBLLMessage">Message list object for passing back messages generated during validation during this call</param>
        /// <param name="rcnn">Ref. connection object for managing DB connections during a transaction</param>
        /// <param name="rtrn">Ref. transaction object for managing rollback of a transaction</param>
        /// <returns>True - Successful | False - Fail</returns>
        public bool UpdateRow(dstPensionSyncTransaction.tblPensionSyncTransactionRow vdrPensionSyncTransaction, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccessful = true;

            try
            {
                clsDALPensionSyncTransaction objDALPensionSyncTransaction = new clsDALPensionSyncTransaction();
                clsPensionSyncTransactionValidate objValidation = new clsPensionSyncTransactionValidate();

                //Validate data
                if (objValidation.ValidatePensionSyncTransaction(vdrPensionSyncTransaction, ref rlsBLLMessage) == true)
                    //Update the data
                    blnSuccessful = objDALPensionSyncTransaction.UpdateRow(vdrPensionSyncTransaction, ref rcnn, ref rtrn);
                else
                    blnSuccessful = false;
            }
            catch(SqlException e)
            {
                blnSuccessful = false;
                throw (e);
            }
            catch(Exception e)
            {
                blnSuccessful = false;
                throw (e);
            }

            return blnSuccessful;
        }

        /// <summary>
        /// Save a row in the PensionSyncTransaction Table - This will update or insert depending
        /// on the PrimaryKey being above Zero or (less than equal to) zero, respectively.
        /// </summary>
        /// <param name="vdrPensionSyncTransaction">Data to be saved in the Table</param>
        /// <param name="rintPKRowJustInserted">Primary Key of the Row just inserted</param>
        /// <param name="rlsBLLMessage">Message list object for passing back messages generated during validation during this call</param>
        /// <returns>True - Successful | False - Fail</returns>
        public bool SaveRow(dstPensionSyncTransaction.tblPensionSyncTransactionRow vdrPensionSyncTransaction, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccessful = true;

            try
            {
                // No validation runs on this save path. The row reaches the DAL unchecked, and
                // rlsBLLMessage stays as passed.
                clsDALPensionSyncTransaction objDALPensionSyncTransaction = new clsDALPensionSyncTransaction();

                //Check the row to see if it is new or existing
                if (vdrPensionSyncTransaction.lngPKPensionSyncTransaction > 0)
                    //Row exists, update the row.
                    blnSuccessful = objDALPensionSyncTransaction.UpdateRow(vdrPensionSyncTransaction);
                else
                    //Row does not exists, insert the row
                    blnSuccessful = objDALPensionSyncTransaction.InsertRow(vdrPensionSyncTransaction, ref rintPKRowJustInserted);
            }
            catch(SqlException e)
            {
                blnSuccessful = false;
                throw (e);
            }
            catch(Exception e)
            {
                blnSuccessful = false;
                throw (e);
            }

            return blnSuccessful;
        }

        /// <summary>
        /// Save a row in the PensionSyncTransaction Table - This will update or insert depending
        /// on the PrimaryKey being above Zero or (less than equal to) zero, respectively.
        /// This overload enables later rollback of data if part of a transaction
        /// </summary>
        /// <param name="vdrPensionSyncTransaction">Data to be saved in the Table</param>
        /// <param name="rintPKRowJustInserted">Primary Key of the Row just inserted</param>
        /// <param name="rlsBLLMessage">Message list object for passing back messages generated during validation during this call</param>
        /// <param name="rcnn">Ref. connection object for managing DB connections during a transaction</param>
        /// <param name="rtrn">Ref. transaction object for managing rollback of a transaction</param>
        /// <returns>True - Successful | False - Fail</returns>
        public bool SaveRow(dstPensionSyncTransaction.tblPensionSyncTransactionRow vdrPensionSyncTransaction, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccessful = true;

            try
            {
                clsDALPensionSyncTransaction objDALPensionSyncTransaction = new clsDALPensionSyncTransaction();

                //Check the row to see if it is new or existing
                if (vdrPensionSyncTransaction.lngPKPensionSyncTransaction > 0)
                    //Row exists, update the row
                    blnSuccessful = objDALPensionSyncTransaction.UpdateRow(vdrPensionSyncTransaction, ref rcnn, ref rtrn);
                else
                    //Row does not exists, insert the row
                    blnSuccessful = objDALPensionSyncTransaction.InsertRow(vdrPensionSyncTransaction, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
            }
            catch(SqlException e)
            {
                blnSuccessful = false;
                throw (e);
            }
            catch(Exception e)
            {
                blnSuccessful = false;
                throw (e);
            }

            return blnSuccessful;
        }
        #endregion Updating
    }
}
