/*
 * Business-layer wrapper over clsDALTempCompany for TempCompany rows. Each method creates a new
 * DAL object, forwards its arguments and returns the DAL's bool, and rethrows any exception
 * instead of turning it into false. InsertRow and UpdateRow first run
 * clsTempCompanyValidate.ValidateTempCompany and reach the DAL only when it returns true. SaveRow
 * skips validation and chooses between update and insert from the row's primary key. Each write
 * method has a second overload that takes a SqlConnection and SqlTransaction and hands them on to
 * the DAL, so the caller keeps control of commit and rollback.
 */
using System;
using System.Collections.Generic;
using BELNETIX;
using System.Data.SqlClient;              // used for catching SQL Exceptions if necessary

namespace CALDATIX
{
    /// <summary>
    /// Holds no fields: every method builds its own clsDALTempCompany, so calls share no state and
    /// can come in any order.
    /// </summary>
    public class clsTempCompany
    {
        //select
        public bool GetTempCompanyRow(int vintPK, ref dstTempCompany.tblTempCompanyDataTable rdtTempCompany)
        {
            // The DataTable goes to SelectRow by ref, so the DAL call may fill it or reassign the
            // caller's reference; the bool it returns is passed back as is.
            bool blnRowExists;
            clsDALTempCompany objDALTempCompany = new clsDALTempCompany();
            
            try 
            {
                blnRowExists = objDALTempCompany.SelectRow(vintPK, ref rdtTempCompany);
            }

            catch (SqlException ex)
            {
                // Both catch blocks rethrow, so a database or other failure reaches the caller as
                // an exception rather than as a false result; the same holds in every method
                // below.
                blnRowExists = false;
                throw (ex);
            }
            catch (Exception ex)
            {
                blnRowExists = false;
                throw (ex);
            }

            return blnRowExists;
        }


        //select
        public bool GetTempCompanyRows(ref dstTempCompany.tblTempCompanyDataTable rdtTempCompany)
        {
            // SelectRows takes no key or filter argument, so which rows end up in the caller's
            // table is decided entirely by the DAL call.
            bool blnRowsExist;
            clsDALTempCompany objDALTempCompany = new clsDALTempCompany();
            
            try 
            {
                blnRowsExist = objDALTempCompany.SelectRows(ref rdtTempCompany);
            }

            catch (SqlException ex)
            {
                blnRowsExist = false;
                throw (ex);
            }
            catch (Exception ex)
            {
                blnRowsExist = false;
                throw (ex);
            }

            return blnRowsExist;
        }


        //delete
        public bool DeleteTempCompanyRow(int vintPK)
        {
            // The result is DeleteRow's own outcome for this key; nothing here checks first that
            // the row exists.
            bool weDeleted;
            clsDALTempCompany objDALTempCompany = new clsDALTempCompany();
            
            try 
            {
                weDeleted = objDALTempCompany.DeleteRow(vintPK);
            }

            catch (SqlException ex)
            {
                weDeleted = false;
                throw (ex);
            }
            catch (Exception ex)
            {
                weDeleted = false;
                throw (ex);
            }

            return weDeleted;
        }


        //delete
        public bool DeleteTempCompanyRows()
        {
            // DeleteRows is given no key or filter, so nothing in this method limits which rows it
            // removes.
            bool weDeleted;
            clsDALTempCompany objDALTempCompany = new clsDALTempCompany();
            
            try 
            {
                weDeleted = objDALTempCompany.DeleteRows();    
            }

            catch (SqlException ex)
            {
                weDeleted = false;
                throw (ex);
            }
            catch (Exception ex)
            {
                weDeleted = false;
                throw (ex);
            }

            return weDeleted;
        }


        /// <summary>
        /// Validation comes before any database work: if ValidateTempCompany returns false, the DAL
        /// is not called, false is returned, and rintPKRowJustInserted keeps the value the caller
        /// passed in.
        /// </summary>
        public bool InsertRow(dstTempCompany.tblTempCompanyRow vdrTempCompany, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool weInserted;
            clsDALTempCompany objDALTempCompany = new clsDALTempCompany();
            clsTempCompanyValidate objTempCompanyValidate = new clsTempCompanyValidate();
            
            try 
            {
                // The message list goes to the validator by ref, so it works on the caller's own
                // list and the caller can inspect that list after a false.
                if (objTempCompanyValidate.ValidateTempCompany(vdrTempCompany, ref rlsBLLMessage))
                {
                    weInserted = objDALTempCompany.InsertRow(vdrTempCompany, ref rintPKRowJustInserted);
                }
                else
                {
                    weInserted = false;
                }
            }

            catch (SqlException ex)
            {
                weInserted = false;
                throw (ex);
            }
            catch (Exception ex)
            {
                weInserted = false;
                throw (ex);
            }

            return weInserted;
        }


        //insert with transaction
        public bool InsertRow(dstTempCompany.tblTempCompanyRow vdrTempCompany, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // The order is the same as in the plain InsertRow, but the insert runs on the caller's
            // connection and transaction. Nothing here commits, rolls back or closes them, even
            // after a false or a rethrown exception, so the caller must do that.
            bool weInserted;
            clsDALTempCompany objDALTempCompany = new clsDALTempCompany();
            clsTempCompanyValidate objTempCompanyValidate = new clsTempCompanyValidate();
            
            try 
            {
                if (objTempCompanyValidate.ValidateTempCompany(vdrTempCompany, ref rlsBLLMessage))
                {
                    weInserted = objDALTempCompany.InsertRow(vdrTempCompany, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    weInserted = false;
                }
            }

            catch (SqlException ex)
            {
                weInserted = false;
                throw (ex);
            }
            catch (Exception ex)
            {
                weInserted = false;
                throw (ex);
            }

            return weInserted;
        }


        /// <summary>
        /// Validates, then updates. The row's key is not checked here, so the DAL's UpdateRow alone
        /// decides which record is written and what it reports.
        /// </summary>
        public bool UpdateRow(dstTempCompany.tblTempCompanyRow vdrTempCompany, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool weUpdated;
            clsDALTempCompany objDALTempCompany = new clsDALTempCompany();
            clsTempCompanyValidate objTempCompanyValidate = new clsTempCompanyValidate();
            
            try 
            {
                if (objTempCompanyValidate.ValidateTempCompany(vdrTempCompany, ref rlsBLLMessage))
                {
                    weUpdated = objDALTempCompany.UpdateRow(vdrTempCompany);
                }
                else
                {
                    weUpdated = false;
                }
            }

            catch (SqlException ex)
            {
                weUpdated = false;
                throw (ex);
            }
            catch (Exception ex)
            {
                weUpdated = false;
                throw (ex);
            }

            return weUpdated;    
        }


        //update with transaction
        public bool UpdateRow(dstTempCompany.tblTempCompanyRow vdrTempCompany, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Because validation runs first, a rejected row returns false before the caller's
            // transaction is used by this call.
            bool weUpdated;
            clsDALTempCompany objDALTempCompany = new clsDALTempCompany();
            clsTempCompanyValidate objTempCompanyValidate = new clsTempCompanyValidate();
            
            try 
            {
                if (objTempCompanyValidate.ValidateTempCompany(vdrTempCompany, ref rlsBLLMessage))
                {
                    weUpdated = objDALTempCompany.UpdateRow(vdrTempCompany, ref rcnn, ref rtrn);
                }
                else
                {
                    weUpdated = false;
                }
            }

            catch (SqlException ex)
            {
                weUpdated = false;
                throw (ex);
            }
            catch (Exception ex)
            {
                weUpdated = false;
                throw (ex);
            }

            return weUpdated;    
        }


        /// <summary>
        /// Upsert without a call to the validator: the primary key alone chooses between update and
        /// insert.
        /// </summary>
        public bool SaveRow(dstTempCompany.tblTempCompanyRow vdrTempCompany, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            //not using validation but left to logically mark the place and to allow validation if it is required later.
            bool weSaved = true;
            clsDALTempCompany objDALTempCompany = new clsDALTempCompany();

            try
            {
                // A key above zero is treated as an existing row and updated; zero or a negative
                // key is inserted. For example, lngPKTempCompany = 12 calls UpdateRow, while 0 or
                // -1 calls InsertRow.
                if (vdrTempCompany.lngPKTempCompany > 0)
                {
                    weSaved = objDALTempCompany.UpdateRow(vdrTempCompany);
                }
                else
                {
                    // Only this branch receives rintPKRowJustInserted, so after an update it still
                    // holds whatever the caller passed in.
                    weSaved = objDALTempCompany.InsertRow(vdrTempCompany, ref rintPKRowJustInserted);
                }
            }

            catch (SqlException ex)
            {
                weSaved = false;
                throw (ex);
            }
            catch (Exception ex)
            {
                weSaved = false;
                throw (ex);
            }

            return weSaved;
        }


        //transaction version of save
        public bool SaveRow(dstTempCompany.tblTempCompanyRow vdrTempCompany, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            //not using validation but left to logically mark the place and to allow validation if it is required later.
            bool weSaved = true;
            clsDALTempCompany objDALTempCompany = new clsDALTempCompany();

            try
            {
                // Same key test as the plain SaveRow, but both branches run inside the caller's
                // transaction, so the upsert commits or rolls back together with the caller's
                // other work.
                if (vdrTempCompany.lngPKTempCompany > 0)
                {
                    weSaved = objDALTempCompany.UpdateRow(vdrTempCompany, ref rcnn, ref rtrn);
                }
                else
                {
                    // As in the plain version, only the insert branch is given
                    // rintPKRowJustInserted.
                    weSaved = objDALTempCompany.InsertRow(vdrTempCompany, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }

            catch (SqlException ex)
            {
                weSaved = false;
                throw (ex);
            }
            catch (Exception ex)
            {
                weSaved = false;
                throw (ex);
            }

            return weSaved;
        }
    }
}
