/*
 * Business-layer wrapper over clsDALAccountCompany. Each public method creates a new data-access
 * object, forwards its arguments and returns the data layer's bool; insert, update and save
 * methods also create a clsAccountCompanyValidate. Writes go through ValidateAccountCompany first,
 * and a failed check returns false without reaching the data layer, leaving its messages in the
 * caller's list. The overloads that take a SqlConnection and SqlTransaction pass them on
 * unchanged, so the write runs inside the caller's transaction. The class has no fields and keeps
 * no state between calls, and each caught exception clears the flag and is rethrown, so failures
 * reach the caller as exceptions.
 */
using System;
using System.Collections.Generic;
using BELNETIX;
using CALLENEX;

namespace CALDATIX
{
    public class clsAccountCompany
    {
        /// <summary>
        /// Fills the caller's table with the row keyed by vintPK. The flag starts true, but on
        /// every normal return it has been replaced by SelectRow's result, so "found" means
        /// whatever the data layer reports.
        /// </summary>
        public bool GetAccountCompanyRow(int vintPK, ref dstAccountCompany.tblAccountCompanyDataTable rdtAccountCompany)
        {
            bool mblnRowFound = true;
            clsDALAccountCompany mclsDALAccountCompany = new clsDALAccountCompany();

            try
            {
                mblnRowFound = mclsDALAccountCompany.SelectRow(vintPK, ref rdtAccountCompany);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                // The SqlException is rethrown straight after this assignment, so the caller gets
                // the exception and this branch never returns false.
                mblnRowFound = false;
                throw ex;
            }
            catch (Exception ex)
            {
                // Non-SQL exceptions take the same route: the flag is cleared and the exception
                // goes back to the caller.
                mblnRowFound = false;
                throw ex;
            }

            return mblnRowFound;
        }
        /// <summary>
        /// Loads whatever SelectRows returns into rdtAccountCompany. The meaning of the returned
        /// bool for an empty result is decided by the data layer, not here.
        /// </summary>
        public bool GetAccountCompanyRows(ref dstAccountCompany.tblAccountCompanyDataTable rdtAccountCompany)
        {
            bool mblnRowsFound = true;
            clsDALAccountCompany mclsDALAccountCompany = new clsDALAccountCompany();

            try
            {
                mblnRowsFound = mclsDALAccountCompany.SelectRows(ref rdtAccountCompany);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                mblnRowsFound = false;
                throw ex;
            }
            catch (Exception ex)
            {
                mblnRowsFound = false;
                throw ex;
            }

            return mblnRowsFound;
        }
        /// <summary>
        /// Deletes by primary key through DeleteRow. No validation or existence check is made at
        /// this level, so an unknown vintPK has whatever outcome DeleteRow gives it.
        /// </summary>
        public bool DeleteAccountCompanyRow(int vintPK)
        {
            bool mblnDeleteRow = true;
            clsDALAccountCompany mclsDALAccountCompany = new clsDALAccountCompany();

            try
            {
                mblnDeleteRow = mclsDALAccountCompany.DeleteRow(vintPK);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                mblnDeleteRow = false;
                throw ex;
            }
            catch (Exception ex)
            {
                mblnDeleteRow = false;
                throw ex;
            }

            return mblnDeleteRow;
        }
        /// <summary>
        /// Takes no filter, so DeleteRows alone decides how much is removed. Nothing here limits or
        /// confirms the delete.
        /// </summary>
        public bool DeleteAccountCompanyRows()
        {
            bool mblnDeleteRows = true;
            clsDALAccountCompany mclsDALAccountCompany = new clsDALAccountCompany();

            try
            {
                mblnDeleteRows = mclsDALAccountCompany.DeleteRows();
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                mblnDeleteRows = false;
                throw ex;
            }
            catch (Exception ex)
            {
                mblnDeleteRows = false;
                throw ex;
            }

            return mblnDeleteRows;
        }
        /// <summary>
        /// Inserts only when ValidateAccountCompany returns true. If validation fails, the method
        /// returns false, the data layer is never called, and rintPKRowJustInserted keeps the value
        /// the caller passed in.
        /// </summary>
        public bool InsertRow(dstAccountCompany.tblAccountCompanyRow vdrAccountCompany, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool mblnSuccess = true;
            clsDALAccountCompany mclsDALAccountCompany = new clsDALAccountCompany();
            clsAccountCompanyValidate mclsAccountCompanyValidate = new clsAccountCompanyValidate();

            try 
            {
                // rlsBLLMessage is passed by ref so the validator works on the caller's own list,
                // and the caller can read the reasons for a false result afterwards.
                if (mclsAccountCompanyValidate.ValidateAccountCompany(vdrAccountCompany, ref rlsBLLMessage) == true) 
                {
                    mblnSuccess = mclsDALAccountCompany.InsertRow(vdrAccountCompany, ref rintPKRowJustInserted);
                }
                else 
                {
                    mblnSuccess = false;
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                mblnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                mblnSuccess = false;
                throw ex;
            }

            return mblnSuccess;
        }
        /// <summary>
        /// Follows the same flow as the other InsertRow but hands rcnn and rtrn to the data layer.
        /// Nothing here opens, commits, rolls back or closes them, so the caller owns the
        /// transaction and must finish it.
        /// </summary>
        public bool InsertRow(dstAccountCompany.tblAccountCompanyRow vdrAccountCompany, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool mblnSuccess = true;
            clsDALAccountCompany mclsDALAccountCompany = new clsDALAccountCompany();
            clsAccountCompanyValidate mclsAccountCompanyValidate = new clsAccountCompanyValidate();

            try
            {
                if (mclsAccountCompanyValidate.ValidateAccountCompany(vdrAccountCompany, ref rlsBLLMessage) == true)
                {
                    mblnSuccess = mclsDALAccountCompany.InsertRow(vdrAccountCompany, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    // When validation fails, no SQL is issued on rtrn. The transaction is left as
                    // it was, and the caller decides whether to roll back.
                    mblnSuccess = false;
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                mblnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                mblnSuccess = false;
                throw ex;
            }

            return mblnSuccess;
        }
        /// <summary>
        /// Validates, then updates through the data layer using the key already on the row. That is
        /// why this method has no rintPKRowJustInserted output.
        /// </summary>
        public bool UpdateRow(dstAccountCompany.tblAccountCompanyRow vdrAccountCompany, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool mblnSuccess = true;
            clsDALAccountCompany mclsDALAccountCompany = new clsDALAccountCompany();
            clsAccountCompanyValidate mclsAccountCompanyValidate = new clsAccountCompanyValidate();

            try
            {
                if (mclsAccountCompanyValidate.ValidateAccountCompany(vdrAccountCompany, ref rlsBLLMessage) == true)
                {
                    mblnSuccess = mclsDALAccountCompany.UpdateRow(vdrAccountCompany);
                }
                else
                {
                    mblnSuccess = false;
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                mblnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                mblnSuccess = false;
                throw ex;
            }

            return mblnSuccess;
        }
        /// <summary>
        /// Transactional counterpart of UpdateRow. The update runs on the caller's rcnn and rtrn,
        /// and a validation failure returns false without touching either.
        /// </summary>
        public bool UpdateRow(dstAccountCompany.tblAccountCompanyRow vdrAccountCompany, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool mblnSuccess = true;
            clsDALAccountCompany mclsDALAccountCompany = new clsDALAccountCompany();
            clsAccountCompanyValidate mclsAccountCompanyValidate = new clsAccountCompanyValidate();

            try
            {
                if (mclsAccountCompanyValidate.ValidateAccountCompany(vdrAccountCompany, ref rlsBLLMessage) == true)
                {
                    mblnSuccess = mclsDALAccountCompany.UpdateRow(vdrAccountCompany, ref rcnn, ref rtrn);
                }
                else
                {
                    mblnSuccess = false;
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                mblnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                mblnSuccess = false;
                throw ex;
            }

            return mblnSuccess;
        }
        /// <summary>
        /// Upsert decided by the key. A key above zero updates and a key of zero or below inserts.
        /// Validation gates the save as it does in InsertRow and UpdateRow, with reasons left in rlsBLLMessage.
        /// </summary>
        public bool SaveRow(dstAccountCompany.tblAccountCompanyRow vdrAccountCompany, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool mblnSuccess = true;
            clsDALAccountCompany mclsDALAccountCompany = new clsDALAccountCompany();
            clsAccountCompanyValidate mclsAccountCompanyValidate = new clsAccountCompanyValidate();

            try
            {
                // Validation runs before the key test, so an invalid row is rejected whether it
                // would have been an insert or an update.
                if (mclsAccountCompanyValidate.ValidateAccountCompany(vdrAccountCompany, ref rlsBLLMessage) == false)
                {
                    mblnSuccess = false;
                }
                else if (vdrAccountCompany.lngPKAccountCompany > 0)
                {
                    mblnSuccess = mclsDALAccountCompany.UpdateRow(vdrAccountCompany);
                }
                else
                {
                    mblnSuccess = mclsDALAccountCompany.InsertRow(vdrAccountCompany, ref rintPKRowJustInserted);
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                mblnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                mblnSuccess = false;
                throw ex;
            }

            return mblnSuccess;
        }
        /// <summary>
        /// Transactional form of SaveRow, using the same key test and the same validation.
        /// rintPKRowJustInserted is set only on the insert path.
        /// </summary>
        public bool SaveRow(dstAccountCompany.tblAccountCompanyRow vdrAccountCompany, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool mblnSuccess = true;
            clsDALAccountCompany mclsDALAccountCompany = new clsDALAccountCompany();
            clsAccountCompanyValidate mclsAccountCompanyValidate = new clsAccountCompanyValidate();

            try
            {
                if (mclsAccountCompanyValidate.ValidateAccountCompany(vdrAccountCompany, ref rlsBLLMessage) == false)
                {
                    mblnSuccess = false;
                }
                else if (vdrAccountCompany.lngPKAccountCompany > 0)
                {
                    // Both branches pass the same rcnn and rtrn, so either write joins the
                    // caller's transaction.
                    mblnSuccess = mclsDALAccountCompany.UpdateRow(vdrAccountCompany, ref rcnn, ref rtrn);
                }
                else
                {
                    mblnSuccess = mclsDALAccountCompany.InsertRow(vdrAccountCompany, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                mblnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                mblnSuccess = false;
                throw ex;
            }

            return mblnSuccess;
        }

        /// <summary>
        /// Fills rdtAccountCompany with the rows that SelectByFKAccount matches for vintFK, and
        /// returns the data layer's flag.
        /// </summary>
        public bool GetRowsByFKAccount(int vintFK, ref dstAccountCompany.tblAccountCompanyDataTable rdtAccountCompany)
        {
            bool mblnRowsFound = true;
            clsDALAccountCompany mclsDALAccountCompany = new clsDALAccountCompany();

            try
            {
                mblnRowsFound = mclsDALAccountCompany.SelectByFKAccount(vintFK, ref rdtAccountCompany);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                mblnRowsFound = false;
                throw ex;
            }
            catch (Exception ex)
            {
                mblnRowsFound = false;
                throw ex;
            }

            return mblnRowsFound;
        }
        /// <summary>
        /// Fills rdtAccountCompany through SelectByFKCompany for vintFK, in the same way as
        /// GetRowsByFKAccount.
        /// </summary>
        public bool GetRowsByFKCompany(int vintFK, ref dstAccountCompany.tblAccountCompanyDataTable rdtAccountCompany)
        {
            bool mblnRowsFound = true;
            clsDALAccountCompany mclsDALAccountCompany = new clsDALAccountCompany();

            try
            {
                mblnRowsFound = mclsDALAccountCompany.SelectByFKCompany(vintFK, ref rdtAccountCompany);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                mblnRowsFound = false;
                throw ex;
            }
            catch (Exception ex)
            {
                mblnRowsFound = false;
                throw ex;
            }

            return mblnRowsFound;
        }
        /// <summary>
        /// Removes the rows linked to vintFK through DeleteByFKAccount. This layer makes no check
        /// that vintFK refers to an existing record.
        /// </summary>
        public bool DeleteRowsByFKAccount(int vintFK)
        {
            bool mblnDeleteRows = true;
            clsDALAccountCompany mclsDALAccountCompany = new clsDALAccountCompany();

            try
            {
                mblnDeleteRows = mclsDALAccountCompany.DeleteByFKAccount(vintFK);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                mblnDeleteRows = false;
                throw ex;
            }
            catch (Exception ex)
            {
                mblnDeleteRows = false;
                throw ex;
            }

            return mblnDeleteRows;
        }
        /// <summary>
        /// Removes the rows linked to vintFK through DeleteByFKCompany. As with the other deletes,
        /// the result is the data layer's flag.
        /// </summary>
        public bool DeleteRowsByFKCompany(int vintFK)
        {
            bool mblnDeleteRows = true;
            clsDALAccountCompany mclsDALAccountCompany = new clsDALAccountCompany();

            try
            {
                mblnDeleteRows = mclsDALAccountCompany.DeleteByFKCompany(vintFK);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                mblnDeleteRows = false;
                throw ex;
            }
            catch (Exception ex)
            {
                mblnDeleteRows = false;
                throw ex;
            }

            return mblnDeleteRows;
        }
    }
}
