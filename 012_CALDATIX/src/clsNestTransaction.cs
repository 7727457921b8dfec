/*
 * Business-layer access to NEST transaction records: every method makes its own
 * clsDALNestTransaction, passes its arguments through and returns the DAL's bool, with no fields
 * shared between calls. Queries filter by company, status, submission type, tax period, pay
 * frequency, acknowledgement ID or creation date, and each fills a typed table passed by
 * reference. Inserts and updates run clsNestTransactionValidate before the DAL, SaveRow picks
 * insert or update from the key, and the overloads with SqlConnection and SqlTransaction forward
 * both to the DAL. GetLastSuccessfulNESTTransactionDateByType builds on another query in this
 * class rather than calling the DAL itself. Every catch block rethrows, so exceptions reach the
 * caller.
 */
#region Using Directives

using System;
using System.Collections.Generic;
using DraleRix.Pensions.Enums;
using BELNETIX;

#endregion

namespace CALDATIX
{
    public class clsNestTransaction
    {
        /// <summary>
        /// Fills rdtNESTTransaction, a table typed to the spxSelectNESTTransactionByStatus result,
        /// for one company and a status given as a plain int. The DAL takes the table first, so the
        /// arguments are reordered here, and the DAL's bool is returned as is.
        /// </summary>
        public bool GetNESTTransactionRowsByStatus(ref dstxNESTTransactionByStatus.spxSelectNESTTransactionByStatusDataTable rdtNESTTransaction
                                                 , int vlngFKCompany
                                                 , int vlngenmStatus)
        {
            bool blnReturn = true;
            clsDALNestTransaction objDALNestTransaction = new clsDALNestTransaction();

            try
            {
                blnReturn = objDALNestTransaction.SelectRowsNESTTransactionByStatus(ref rdtNESTTransaction
                                                                                  , vlngFKCompany
                                                                                  , vlngenmStatus
                                                                                   );
            }
            catch (System.Data.SqlClient.SqlException)
            {
                blnReturn = false;
                throw;
            }
            catch (System.Exception)
            {
                blnReturn = false;
                throw;
            }

            return blnReturn;
        }

        /// <summary>
        /// Loads the transactions for one acknowledgement ID into rdtNestTransaction and returns
        /// the DAL's result unchanged.
        /// </summary>
        public bool GetRowsByAcknowledgementID(int vintAcknowledgementID, ref dstNestTransaction.tblNestTransactionDataTable rdtNestTransaction)
        {
            bool blnReturn = true;
            clsDALNestTransaction objDALNestTransaction = new clsDALNestTransaction();

            try
            {
                blnReturn = objDALNestTransaction.SelectByAcknowledgementID(vintAcknowledgementID, ref rdtNestTransaction);
            }
            catch (System.Data.SqlClient.SqlException)
            {
                blnReturn = false;
                throw;
            }
            catch (System.Exception)
            {
                blnReturn = false;
                throw;
            }

            return blnReturn;
        }

        /// <summary>
        /// Selects a company's transactions for one tax period and pay frequency; all three filters
        /// go to the DAL in the same order, with the table last.
        /// </summary>
        public bool GetRowsByTaxPeriod(int vintPKCompany
                                     , int vintTaxPeriod
                                     , int vlngFKLUPayFrequency
                                     , ref dstNestTransaction.tblNestTransactionDataTable rdtNestTransaction)
        {
            bool blnReturn = true;
            clsDALNestTransaction objDALNestTransaction = new clsDALNestTransaction();

            try
            {
                blnReturn = objDALNestTransaction.SelectByTaxPeriod(vintPKCompany
                                                                  , vintTaxPeriod
                                                                  , vlngFKLUPayFrequency
                                                                  , ref rdtNestTransaction);
            }
            catch (System.Data.SqlClient.SqlException)
            {
                blnReturn = false;
                throw;
            }
            catch (System.Exception)
            {
                blnReturn = false;
                throw;
            }

            return blnReturn;
        }

        /// <summary>
        /// Queries by company, submission type and status, passing the enums unchanged to the DAL
        /// with the table moved to the first argument. The single catch rethrows, so blnReturn
        /// stays true unless the DAL itself returns false.
        /// </summary>
        public bool GetRowsByCompanyAndSubmissionTypeAndStatus(int vlngPKCompany
                                                               , NESTSubmissionType vintenmSubmissionType
                                                               , NESTSubmissionStatus vintSubmissionStatus
                                                               , ref dstNestTransaction.tblNestTransactionDataTable rdtNestTransaction)
        {
            bool blnReturn = true;
            clsDALNestTransaction objDALNestTransaction = new clsDALNestTransaction();

            try
            {
                blnReturn = objDALNestTransaction.SelectRowsNESTTransactionByCompanyAndSubmissionTypeAndStatus(ref rdtNestTransaction
                                                                                                                                                                     , vlngPKCompany
                                                                                                                                                                     , vintenmSubmissionType
                                                                                                                                                                     , vintSubmissionStatus);
            }
            catch (Exception e)
            {
                throw e;
            }

            return blnReturn;
        }

        /// <summary>
        /// Same query with a creation date added as the last filter; how vdtmDateCreated is
        /// compared against stored rows is decided in the DAL, not here.
        /// </summary>
        public bool GetRowsByCompanyAndSubmissionTypeAndStatusAndDateCreated(int vlngPKCompany
                                                               , NESTSubmissionType vintenmSubmissionType
                                                               , NESTSubmissionStatus vintSubmissionStatus
                                                               , ref dstNestTransaction.tblNestTransactionDataTable rdtNestTransaction
                                                               , DateTime vdtmDateCreated)
        {
            bool blnReturn = true;
            clsDALNestTransaction objDALNestTransaction = new clsDALNestTransaction();

            try
            {
                blnReturn = objDALNestTransaction.SelectRowsNESTTransactionByCompanyAndSubmissionTypeAndStatusAndDateCreated(
                                                                                                   ref rdtNestTransaction
                                                                                                   , vlngPKCompany
                                                                                                   , vintenmSubmissionType
                                                                                                   , vintSubmissionStatus
                                                                                                   , vdtmDateCreated);
            }
            catch (Exception e)
            {
                throw e;
            }

            return blnReturn;
        }


        /// <summary>
        /// Finds the date of a completed transaction of the given type for a company. It reuses
        /// GetRowsByCompanyAndSubmissionTypeAndStatus with NESTSubmissionStatus.Completed and
        /// copies dtmExpectedCompletionTime from the first returned row into
        /// rdtmLastTransactionDate.
        /// </summary>
        public bool GetLastSuccessfulNESTTransactionDateByType(NESTSubmissionType vintenmSubmissionType, int vlngPKCompany, ref DateTime rdtmLastTransactionDate)
        {
            bool blnReturn = true;
            // A separate instance of this class runs the query; since the class holds no fields,
            // this behaves the same as calling the method on the current instance.
            clsNestTransaction objclsNestTransaction = new clsNestTransaction();
            dstNestTransaction.tblNestTransactionDataTable dtbNestTransaction = new dstNestTransaction.tblNestTransactionDataTable();

            try
            {
                // Which row is Rows[0], and so which date is reported, depends on the order in
                // which the DAL returns completed rows; a true result is taken to mean that at
                // least one row exists.
                if (objclsNestTransaction.GetRowsByCompanyAndSubmissionTypeAndStatus(vlngPKCompany, vintenmSubmissionType, NESTSubmissionStatus.Completed, ref dtbNestTransaction))
                {
                    dstNestTransaction.tblNestTransactionRow drwNestTransaction = (dstNestTransaction.tblNestTransactionRow)dtbNestTransaction.Rows[0];
                    rdtmLastTransactionDate = drwNestTransaction.dtmExpectedCompletionTime;
                }
                else
                {
                    // When the query reports failure, false is returned and
                    // rdtmLastTransactionDate keeps the caller's value, for example
                    // DateTime.MinValue if that was passed in.
                    blnReturn = false;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnReturn;
        }
        /// <summary>
        /// Queries across all companies, filtered only by submission type and status; the DAL
        /// receives the table first, then the two enums.
        /// </summary>
        public bool GetRowsBySubmissionTypeAndStatus(NESTSubmissionType vintenmSubmissionType
                                                                  , NESTSubmissionStatus vintSubmissionStatus
                                                                  , ref dstNestTransaction.tblNestTransactionDataTable rdtNestTransaction)
        {
            bool blnReturn = true;
            clsDALNestTransaction objDALNestTransaction = new clsDALNestTransaction();

            try
            {
                blnReturn = objDALNestTransaction.SelectRowsNestTransactionByStatusAndType(ref rdtNestTransaction
                                                                                                                          , vintenmSubmissionType
                                                                                                                          , vintSubmissionStatus);
            }
            catch (Exception e)
            {
                throw e;
            }
            return blnReturn;
        }


        /// <summary>
        /// Loads the single transaction keyed by vintPK into rdtNestTransaction, reporting the
        /// DAL's bool.
        /// </summary>
        public bool GetNestTransactionRow(int vintPK, ref dstNestTransaction.tblNestTransactionDataTable rdtNestTransaction)
        {
            bool blnReturn = true;
            clsDALNestTransaction objDALNestTransaction = new clsDALNestTransaction();

            try
            {
                blnReturn = objDALNestTransaction.SelectRow(vintPK, ref rdtNestTransaction);
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (System.Exception e)
            {
                blnReturn = false;
                throw e;
            }

            return blnReturn;
        }


        /// <summary>
        /// Reads every NEST transaction row, with no filter, into rdtNestTransaction in one DAL
        /// call.
        /// </summary>
        public bool GetNestTransactionRows(ref dstNestTransaction.tblNestTransactionDataTable rdtNestTransaction)
        {
            bool blnReturn = true;
            clsDALNestTransaction objDALNestTransaction = new clsDALNestTransaction();

            try
            {
                blnReturn = objDALNestTransaction.SelectRows(ref rdtNestTransaction);
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (System.Exception e)
            {
                blnReturn = false;
                throw e;
            }

            return blnReturn;
        }


        /// <summary>
        /// Deletes one transaction by primary key and returns the DAL's result.
        /// </summary>
        public bool DeleteNestTransactionRow(int vintPK)
        {
            bool blnReturn = true;
            clsDALNestTransaction objDALNestTransaction = new clsDALNestTransaction();

            try
            {
                blnReturn = objDALNestTransaction.DeleteRow(vintPK);
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (System.Exception e)
            {
                blnReturn = false;
                throw e;
            }

            return blnReturn;
        }


        /// <summary>
        /// Deletes all transaction rows through a single DAL call with no company or status filter.
        /// </summary>
        public bool DeleteNestTransactionRows()
        {
            bool blnReturn = true;
            clsDALNestTransaction objDALNestTransaction = new clsDALNestTransaction();

            try
            {
                blnReturn = objDALNestTransaction.DeleteRows();
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (System.Exception e)
            {
                blnReturn = false;
                throw e;
            }

            return blnReturn;
        }


        /// <summary>
        /// Validation gate for inserts: if ValidateNestTransaction returns false, nothing is
        /// written, rintPKRowJustInserted is untouched and false is returned. Otherwise the DAL
        /// inserts and may set the new key through the ref argument.
        /// </summary>
        public bool InsertRow(dstNestTransaction.tblNestTransactionRow vdrNestTransaction
                            , ref int rintPKRowJustInserted
                            , ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            clsDALNestTransaction objDALNestTransaction = new clsDALNestTransaction();
            clsNestTransactionValidate objNestTransactionValidate = new clsNestTransactionValidate();

            try
            {
                // The message list is shared with the validator by reference, so messages it adds
                // are visible to the caller whether or not the insert runs.
                if (objNestTransactionValidate.ValidateNestTransaction(vdrNestTransaction, ref rlsBLLMessage))
                {
                    blnReturn = objDALNestTransaction.InsertRow(vdrNestTransaction, ref rintPKRowJustInserted);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (System.Exception e)
            {
                blnReturn = false;
                throw e;
            }
            return blnReturn;
        }

        /// <summary>
        /// Transactional insert: the same validation gate, then the DAL insert, with rcnn and rtrn
        /// passed by reference so that the caller's connection and transaction reach it.
        /// </summary>
        public bool InsertRow(dstNestTransaction.tblNestTransactionRow vdrNestTransaction, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnReturn = true;
            clsDALNestTransaction objDALNestTransaction = new clsDALNestTransaction();
            clsNestTransactionValidate objNestTransactionValidate = new clsNestTransactionValidate();

            try
            {
                if (objNestTransactionValidate.ValidateNestTransaction(vdrNestTransaction, ref rlsBLLMessage))
                {
                    blnReturn = objDALNestTransaction.InsertRow(vdrNestTransaction, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (System.Exception e)
            {
                blnReturn = false;
                throw e;
            }

            return blnReturn;
        }


        /// <summary>
        /// Updates a transaction row only after ValidateNestTransaction succeeds; a failed
        /// validation returns false without calling the DAL.
        /// </summary>
        public bool UpdateRow(dstNestTransaction.tblNestTransactionRow vdrNestTransaction
                            , ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            clsDALNestTransaction objDALNestTransaction = new clsDALNestTransaction();
            clsNestTransactionValidate objNestTransactionValidate = new clsNestTransactionValidate();

            try
            {
                if (objNestTransactionValidate.ValidateNestTransaction(vdrNestTransaction, ref rlsBLLMessage))
                {
                    blnReturn = objDALNestTransaction.UpdateRow(vdrNestTransaction);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (System.Exception e)
            {
                blnReturn = false;
                throw e;
            }

            return blnReturn;
        }

        /// <summary>
        /// Transactional update: validation first, then the DAL update using the caller's
        /// connection and transaction, both passed by reference.
        /// </summary>
        public bool UpdateRow(dstNestTransaction.tblNestTransactionRow vdrNestTransaction, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnReturn = true;
            clsDALNestTransaction objDALNestTransaction = new clsDALNestTransaction();
            clsNestTransactionValidate objNestTransactionValidate = new clsNestTransactionValidate();

            try
            {
                if (objNestTransactionValidate.ValidateNestTransaction(vdrNestTransaction, ref rlsBLLMessage))
                {
                    blnReturn = objDALNestTransaction.UpdateRow(vdrNestTransaction, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (System.Exception e)
            {
                blnReturn = false;
                throw e;
            }

            return blnReturn;
        }


        /// <summary>
        /// Chooses insert or update from lngPKNestTransaction alone, without running the validator.
        /// For example, key 12 updates that row, while 0 or a negative key inserts, and the DAL may
        /// fill rintPKRowJustInserted.
        /// </summary>
        public bool SaveRow(dstNestTransaction.tblNestTransactionRow vdrNestTransaction
                          , ref int rintPKRowJustInserted
                          , ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            clsDALNestTransaction objDALNestTransaction = new clsDALNestTransaction();

            try
            {
                // Rows not yet saved are expected to carry a key of zero or less. Any positive
                // value, even one with no matching record, goes down the update path and leaves
                // rintPKRowJustInserted unchanged.
                if (vdrNestTransaction.lngPKNestTransaction > 0)
                {
                    blnReturn = objDALNestTransaction.UpdateRow(vdrNestTransaction);
                }
                else
                {
                    blnReturn = objDALNestTransaction.InsertRow(vdrNestTransaction, ref rintPKRowJustInserted);
                }
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (System.Exception e)
            {
                blnReturn = false;
                throw e;
            }

            return blnReturn;
        }

        /// <summary>
        /// Same key-based dispatch as SaveRow, sending both the update and the insert through rcnn
        /// and rtrn.
        /// </summary>
        public bool SaveRow(dstNestTransaction.tblNestTransactionRow vdrNestTransaction, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnReturn = true;
            clsDALNestTransaction objDALNestTransaction = new clsDALNestTransaction();

            try
            {
                if (vdrNestTransaction.lngPKNestTransaction > 0)
                {
                    blnReturn = objDALNestTransaction.UpdateRow(vdrNestTransaction, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = objDALNestTransaction.InsertRow(vdrNestTransaction, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (System.Exception e)
            {
                blnReturn = false;
                throw e;
            }

            return blnReturn;
        }



        /// <summary>
        /// Loads every transaction belonging to company vintFK into rdtNestTransaction and returns
        /// the DAL's flag.
        /// </summary>
        public bool GetRowsByFKCompany(int vintFK
                                      , ref dstNestTransaction.tblNestTransactionDataTable rdtNestTransaction)
        {
            bool blnReturn = true;
            clsDALNestTransaction objDALNestTransaction = new clsDALNestTransaction();

            try
            {
                blnReturn = objDALNestTransaction.SelectByFKCompany(vintFK
                                                           , ref rdtNestTransaction);
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (System.Exception e)
            {
                blnReturn = false;
                throw e;
            }

            return blnReturn;
        }


        /// <summary>
        /// Deletes the transactions of company vintFK through one DAL call and returns its result.
        /// </summary>
        public bool DeleteRowsByFKCompany(int vintFK)
        {
            bool blnReturn = true;
            clsDALNestTransaction objDALNestTransaction = new clsDALNestTransaction();

            try
            {
                blnReturn = objDALNestTransaction.DeleteByFKCompany(vintFK);
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (System.Exception e)
            {
                blnReturn = false;
                throw e;
            }

            return blnReturn;
        }
    }
}
