/*
 * Wraps a data-access object for temporary payslip addition rows behind methods that return a
 * boolean. They select, delete, insert, update and save rows one at a time, all at once, or by
 * user, pay or employee key. Each method builds its own data-access object, so calls share no
 * state and the class holds no fields. Insert and update run the row through a validator first and
 * reach the database only if it returns true, while save picks insert or update from the row's key
 * without validating. Overloads that take a connection and transaction pass them straight through
 * and leave commit and rollback to the caller.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;

namespace CALDATIX
{
    public class clsTempPayslipAdditions
    {

        #region "Select"

        /// <summary>
        /// Returns whatever the data-access SelectRow reports and leaves the result in the table
        /// passed by ref. A failing query reaches the caller as an exception, not as a false
        /// result, because both catch blocks rethrow.
        /// </summary>
        public bool GetTempPayslipAdditionsRow(int vintPK,
                                   ref BELNETIX.dstTempPayslipAdditions.tblTempPayslipAdditionsDataTable rdtTempPayslipAdditions)
        {
            bool blnReturn = true;
            BELNETIX.clsDALTempPayslipAdditions objDALTempPayslipAdditions = new BELNETIX.clsDALTempPayslipAdditions();

            try
            {
                blnReturn = objDALTempPayslipAdditions.SelectRow(vintPK, ref rdtTempPayslipAdditions);
            }
            catch (SqlException e)
            {
                // SqlException is caught before Exception because it derives from it; C# rejects a
                // general catch placed ahead of a more specific one.
                blnReturn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnReturn = false;
                throw e;
            }

            return blnReturn;
        }

        /// <summary>
        /// Loads all rows through the data-access SelectRows into the ref table, with no key or
        /// filter. Its error handling has the same shape as the single-row read.
        /// </summary>
        public bool GetTempPayslipAdditionsRows(ref BELNETIX.dstTempPayslipAdditions.tblTempPayslipAdditionsDataTable rdtTempPayslipAdditions)
        {
            bool blnReturn = true;
            BELNETIX.clsDALTempPayslipAdditions objDALTempPayslipAdditions = new BELNETIX.clsDALTempPayslipAdditions();

            try
            {
                blnReturn = objDALTempPayslipAdditions.SelectRows(ref rdtTempPayslipAdditions);
            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnReturn = false;
                throw e;
            }

            return blnReturn;
        }
        #endregion "Select"

        #region "Delete"
        /// <summary>
        /// Deletes by primary key vintPK and returns the data-access result unchanged; no
        /// validation or lookup happens first.
        /// </summary>
        public bool DeleteTempPayslipAdditionsRow(int vintPK)
        {
            bool blnReturn = true;
            BELNETIX.clsDALTempPayslipAdditions objDALTempPayslipAdditions = new BELNETIX.clsDALTempPayslipAdditions();

            try
            {
                blnReturn = objDALTempPayslipAdditions.DeleteRow(vintPK);
            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnReturn = false;
                throw e;
            }

            return blnReturn;
        }

        /// <summary>
        /// Removes every temporary payslip addition row in one data-access call, with no key,
        /// filter or validation in between.
        /// </summary>
        public bool DeleteTempPayslipAdditionsRows()
        {
            bool blnReturn = true;
            BELNETIX.clsDALTempPayslipAdditions objDALTempPayslipAdditions = new BELNETIX.clsDALTempPayslipAdditions();

            try
            {
                blnReturn = objDALTempPayslipAdditions.DeleteRows();
            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnReturn = false;
                throw e;
            }

            return blnReturn;
        }
        #endregion "Delete"


        #region "Insert"
        /// <summary>
        /// Validates first and inserts only when the validator returns true. On refusal it returns
        /// false without calling the database, and rintPKRowJustInserted keeps the value the caller
        /// passed in. rlsBLLMessage goes to the validator by ref and is not otherwise read here.
        /// </summary>
        public bool InsertRow(BELNETIX.dstTempPayslipAdditions.tblTempPayslipAdditionsRow vdrTempPayslipAdditions,
                              ref int rintPKRowJustInserted,
                              ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            BELNETIX.clsDALTempPayslipAdditions objDALTempPayslipAdditions = new BELNETIX.clsDALTempPayslipAdditions();
            clsTempPayslipAdditionsValidate objTempPayslipAdditionsValidate = new clsTempPayslipAdditionsValidate();

            try
            {
                if (objTempPayslipAdditionsValidate.ValidateTempPayslipAdditions(vdrTempPayslipAdditions, ref rlsBLLMessage))
                {
                    // rintPKRowJustInserted is passed on by ref so the data-access insert can hand
                    // the new key back to the caller.
                    blnReturn = objDALTempPayslipAdditions.InsertRow(vdrTempPayslipAdditions, ref rintPKRowJustInserted);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnReturn = false;
                throw e;
            }

            return blnReturn;
        }

        /// <summary>
        /// Same validate-then-insert order, but the insert runs on the caller's connection and
        /// transaction, so it can be grouped with other writes. This method neither commits nor
        /// rolls back. A refused validation makes no database call, so nothing is added to the
        /// transaction.
        /// </summary>
        public bool InsertRow(BELNETIX.dstTempPayslipAdditions.tblTempPayslipAdditionsRow vdrTempPayslipAdditions,
                              ref int rintPKRowJustInserted,
                              ref List<clsBLLMessage> rlsBLLMessage,
                              ref SqlConnection rcnn,
                              ref SqlTransaction rtrn)
        {
            bool blnReturn = true;
            BELNETIX.clsDALTempPayslipAdditions objDALTempPayslipAdditions = new BELNETIX.clsDALTempPayslipAdditions();
            clsTempPayslipAdditionsValidate objTempPayslipAdditionsValidate = new clsTempPayslipAdditionsValidate();

            try
            {
                if (objTempPayslipAdditionsValidate.ValidateTempPayslipAdditions(vdrTempPayslipAdditions, ref rlsBLLMessage))
                {
                    blnReturn = objDALTempPayslipAdditions.InsertRow(vdrTempPayslipAdditions, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnReturn = false;
                throw e;
            }

            return blnReturn;

        }
        #endregion "Insert"



        #region "Update"

        /// <summary>
        /// Validates, then updates the row by its own key. No new key is produced, so there is no
        /// key out-parameter. A failed validation returns false with no database call.
        /// </summary>
        public bool UpdateRow(BELNETIX.dstTempPayslipAdditions.tblTempPayslipAdditionsRow vdrTempPayslipAdditions,
                              ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            BELNETIX.clsDALTempPayslipAdditions objDALTempPayslipAdditions = new BELNETIX.clsDALTempPayslipAdditions();
            clsTempPayslipAdditionsValidate objTempPayslipAdditionsValidate = new clsTempPayslipAdditionsValidate();
            
            try
            {
                if (objTempPayslipAdditionsValidate.ValidateTempPayslipAdditions(vdrTempPayslipAdditions, ref rlsBLLMessage))
                {
                    blnReturn = objDALTempPayslipAdditions.UpdateRow(vdrTempPayslipAdditions);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnReturn = false;
                throw e;
            }

            return blnReturn;
        }

        /// <summary>
        /// Transactional form of the update: the connection and transaction go by ref to the
        /// data-access UpdateRow, and committing or rolling back stays with the caller.
        /// </summary>
        public bool UpdateRow(BELNETIX.dstTempPayslipAdditions.tblTempPayslipAdditionsRow vdrTempPayslipAdditions,
                              ref List<clsBLLMessage> rlsBLLMessage,
                              ref SqlConnection rcnn,
                              ref SqlTransaction rtrn)
        {

            bool blnReturn = true;

            BELNETIX.clsDALTempPayslipAdditions objDALTempPayslipAdditions = new BELNETIX.clsDALTempPayslipAdditions();
            clsTempPayslipAdditionsValidate objTempPayslipAdditionsValidate = new clsTempPayslipAdditionsValidate();
            
            try
            {
                if (objTempPayslipAdditionsValidate.ValidateTempPayslipAdditions(vdrTempPayslipAdditions, ref rlsBLLMessage))
                {
                    blnReturn = objDALTempPayslipAdditions.UpdateRow(vdrTempPayslipAdditions, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnReturn = false;
                throw e;
            }

            return blnReturn;

        }

        #endregion "Update"


        #region "Save"

        /// <summary>
        /// Chooses update or insert from the row's primary key. Unlike InsertRow and UpdateRow, it
        /// calls the data-access layer without running the validator, so rlsBLLMessage is neither
        /// read nor filled here.
        /// </summary>
        public bool SaveRow(BELNETIX.dstTempPayslipAdditions.tblTempPayslipAdditionsRow vdrTempPayslipAdditions,
                            ref int rintPKRowJustInserted,
                            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            BELNETIX.clsDALTempPayslipAdditions objDALTempPayslipAdditions = new BELNETIX.clsDALTempPayslipAdditions();

            try
            {
                // A positive key means an existing row: 17 leads to UpdateRow, while 0 or any
                // negative value leads to InsertRow. rintPKRowJustInserted is passed on only in
                // the insert branch.
                if (vdrTempPayslipAdditions.lngPKTempPayslipAdditions > 0)
                {
                    blnReturn = objDALTempPayslipAdditions.UpdateRow(vdrTempPayslipAdditions);
                }
                else
                {
                    blnReturn = objDALTempPayslipAdditions.InsertRow(vdrTempPayslipAdditions, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnReturn = false;
                throw e;
            }

            return blnReturn;
        }

        /// <summary>
        /// Transactional form of SaveRow, with the same key test and no validation. Both branches
        /// run on the caller's connection and transaction.
        /// </summary>
        public bool SaveRow(BELNETIX.dstTempPayslipAdditions.tblTempPayslipAdditionsRow vdrTempPayslipAdditions,
                            ref int rintPKRowJustInserted,
                            ref List<clsBLLMessage> rlsBLLMessage,
                            ref SqlConnection rcnn,
                            ref SqlTransaction rtrn)
        {

            bool blnReturn = true;
            BELNETIX.clsDALTempPayslipAdditions objDALTempPayslipAdditions = new BELNETIX.clsDALTempPayslipAdditions();

            try
            {
                if (vdrTempPayslipAdditions.lngPKTempPayslipAdditions > 0)
                {
                    blnReturn = objDALTempPayslipAdditions.UpdateRow(vdrTempPayslipAdditions, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = objDALTempPayslipAdditions.InsertRow(vdrTempPayslipAdditions, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnReturn = false;
                throw e;
            }

            return blnReturn;
        }

        #endregion "Save"


        #region "SelectFKs"

        /// <summary>
        /// Loads the rows matching user key vintFK into the ref table through SelectByFKUser and
        /// returns that call's result unchanged.
        /// </summary>
        public bool GetRowsByFKUser(int vintFK,
                                           ref BELNETIX.dstTempPayslipAdditions.tblTempPayslipAdditionsDataTable rdtTempPayslipAdditions)
        {
            bool blnReturn = true;
            BELNETIX.clsDALTempPayslipAdditions objDALTempPayslipAdditions = new BELNETIX.clsDALTempPayslipAdditions();

            try
            {
                blnReturn = objDALTempPayslipAdditions.SelectByFKUser(vintFK, ref rdtTempPayslipAdditions);
            }

            catch (SqlException e)
            {
                blnReturn = false;
                throw e;
            }

            catch (Exception e)
            {
                blnReturn = false;
                throw e;
            }

            return blnReturn;

        }

        /// <summary>
        /// Loads the rows matching pay key vintFK through SelectByFKPay, with the same pass-through
        /// result and rethrow handling.
        /// </summary>
        public bool GetRowsByFKPay(int vintFK,
                                           ref BELNETIX.dstTempPayslipAdditions.tblTempPayslipAdditionsDataTable rdtTempPayslipAdditions)
        {
            bool blnReturn = true;
            BELNETIX.clsDALTempPayslipAdditions objDALTempPayslipAdditions = new BELNETIX.clsDALTempPayslipAdditions();

            try
            {
                blnReturn = objDALTempPayslipAdditions.SelectByFKPay(vintFK, ref rdtTempPayslipAdditions);
            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnReturn = false;
                throw e;
            }

            return blnReturn;

        }

        /// <summary>
        /// Loads the rows matching employee key vintFK through SelectByFKEmployee; the ref table
        /// holds whatever the data-access call leaves in it.
        /// </summary>
        public bool GetRowsByFKEmployee(int vintFK,
                                           ref BELNETIX.dstTempPayslipAdditions.tblTempPayslipAdditionsDataTable rdtTempPayslipAdditions)
        {
            bool blnReturn = true;
            BELNETIX.clsDALTempPayslipAdditions objDALTempPayslipAdditions = new BELNETIX.clsDALTempPayslipAdditions();

            try
            {
                blnReturn = objDALTempPayslipAdditions.SelectByFKEmployee(vintFK, ref rdtTempPayslipAdditions);
            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnReturn = false;
                throw e;
            }

            return blnReturn;

        }
        #endregion "SelectFKs"


        #region "DeleteFKs"

        /// <summary>
        /// Deletes every row for user key vintFK in one data-access call. No connection or
        /// transaction parameter is taken, so this cannot join a caller's transaction.
        /// </summary>
        public bool DeleteRowsByFKUser(int vintFK)
        {
            bool blnReturn = true;
            BELNETIX.clsDALTempPayslipAdditions objDALTempPayslipAdditions = new BELNETIX.clsDALTempPayslipAdditions();

            try
            {
                blnReturn = objDALTempPayslipAdditions.DeleteByFKUser(vintFK);
            }

            catch (SqlException e)
            {
                blnReturn = false;
                throw e;
            }

            catch (Exception e)
            {
                blnReturn = false;
                throw e;
            }

            return blnReturn;

        }

        /// <summary>
        /// Deletes every row for pay key vintFK through DeleteByFKPay and returns its result.
        /// </summary>
        public bool DeleteRowsByFKPay(int vintFK)
        {
            bool blnReturn = true;
            BELNETIX.clsDALTempPayslipAdditions objDALTempPayslipAdditions = new BELNETIX.clsDALTempPayslipAdditions();

            try
            {
                blnReturn = objDALTempPayslipAdditions.DeleteByFKPay(vintFK);
            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnReturn = false;
                throw e;
            }

            return blnReturn;

        }

        /// <summary>
        /// Deletes every row for employee key vintFK through DeleteByFKEmployee; errors are
        /// rethrown rather than returned as false.
        /// </summary>
        public bool DeleteRowsByFKEmployee(int vintFK)
        {
            bool blnReturn = true;
            BELNETIX.clsDALTempPayslipAdditions objDALTempPayslipAdditions = new BELNETIX.clsDALTempPayslipAdditions();

            try
            {
                blnReturn = objDALTempPayslipAdditions.DeleteByFKEmployee(vintFK);
            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnReturn = false;
                throw e;
            }

            return blnReturn;

        }
        #endregion "DeleteFKs"
    }
}
