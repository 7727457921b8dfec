/*
 * Business-layer wrapper over clsDALTempPayslipPensions for tblTempPayslipPensions rows in
 * dstTempPayslipPensions. Each method creates a fresh DAL object, forwards its arguments and
 * returns the DAL's bool, so no state is held between calls. InsertRow and UpdateRow first run
 * clsTempPayslipPensionsValidate and reach the DAL only when it returns true, while SaveRow picks
 * insert or update from the row's key without validating. Overloads taking a connection and
 * transaction pass them through, so several writes can share one transaction the caller controls.
 * Every caught exception is rethrown rather than turned into false.
 */
using System;
using System.Collections.Generic;
using BELNETIX;

namespace CALDATIX
{
    /// <summary>
    /// Holds no fields; every method builds its own DAL object, and validator where used, so an
    /// instance can be shared or created per call.
    /// </summary>
    public class clsTempPayslipPensions
    {



        /// <summary>
        /// Fetches the row whose primary key is vintPK into rdtTempPayslipPensions through the
        /// DAL's SelectRow and returns its success flag; the ref lets the DAL hand back a different
        /// table instance.
        /// </summary>
        public bool GetTempPayslipPensionsRow(int vintPK, ref dstTempPayslipPensions.tblTempPayslipPensionsDataTable rdtTempPayslipPensions)
        {
            bool blnRetValue = true;
            clsDALTempPayslipPensions clsDALTempPayslipPensions = new clsDALTempPayslipPensions();

            try
            {
                blnRetValue = clsDALTempPayslipPensions.SelectRow(vintPK, ref rdtTempPayslipPensions);
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnRetValue = false;
                // Because this rethrows, callers see SQL errors as exceptions, and false is
                // returned only when the DAL itself reports false.
                throw e;
            }
            catch (Exception exc) {
                blnRetValue = false;
                throw exc;
            }
           

            return blnRetValue;
        }

        /// <summary>
        /// Loads every row that the DAL's SelectRows returns into rdtTempPayslipPensions, with no
        /// filter applied at this layer.
        /// </summary>
        public bool GetTempPayslipPensionsRows(ref dstTempPayslipPensions.tblTempPayslipPensionsDataTable rdtTempPayslipPensions)
        {
            bool blnRetValue = true;
            clsDALTempPayslipPensions clsDALTempPayslipPensions = new clsDALTempPayslipPensions();

            try
            {
                blnRetValue = clsDALTempPayslipPensions.SelectRows(ref rdtTempPayslipPensions);
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }


            return blnRetValue;
        }

        /// <summary>
        /// Deletes by primary key through the DAL with no existence check here, so the result for a
        /// missing key is whatever DeleteRow reports.
        /// </summary>
        public bool DeleteTempPayslipPensionsRow(int vintPK)
        {

            bool blnRetValue = true;
            clsDALTempPayslipPensions clsDALTempPayslipPensions = new clsDALTempPayslipPensions();

            try
            {
                blnRetValue = clsDALTempPayslipPensions.DeleteRow(vintPK);
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }

            return blnRetValue;
        }


        /// <summary>
        /// Removes the rows covered by the DAL's DeleteRows, which takes no key or filter, so a
        /// caller cannot narrow this delete from here.
        /// </summary>
        public bool DeleteTempPayslipPensionsRows()
        {
            bool blnRetValue = true;
            clsDALTempPayslipPensions clsDALTempPayslipPensions = new clsDALTempPayslipPensions();

            try
            {
                blnRetValue = clsDALTempPayslipPensions.DeleteRows();
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }

            return blnRetValue;

        }


        /// <summary>
        /// Validates the row, then inserts it without a caller-supplied connection.
        /// rintPKRowJustInserted is handed to the DAL for the new key, and rlsBLLMessage is shared
        /// with the validator.
        /// </summary>
        public bool InsertRow(dstTempPayslipPensions.tblTempPayslipPensionsRow vdrTempPayslipPensions, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {

            bool blnRetValue = true;
            clsDALTempPayslipPensions clsDALTempPayslipPensions = new clsDALTempPayslipPensions();
            clsTempPayslipPensionsValidate clsTempPayslipPensionsValidate = new clsTempPayslipPensionsValidate();
            try
            {
                // The DAL insert runs only when validation returns true; the list is passed by
                // ref, so whatever the validator adds stays visible to the caller after return.
                if (clsTempPayslipPensionsValidate.ValidateTempPayslipPensions(vdrTempPayslipPensions, ref rlsBLLMessage))
                {
                    blnRetValue = clsDALTempPayslipPensions.InsertRow(vdrTempPayslipPensions, ref rintPKRowJustInserted);
                }
                else
                {
                    // Failed validation yields false without touching the database, and
                    // rintPKRowJustInserted keeps the value the caller passed in.
                    blnRetValue = false;
                }
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }


            return blnRetValue;
        }

        /// <summary>
        /// Same validate-then-insert flow, but the insert uses the caller's connection and
        /// transaction. Nothing here commits, rolls back or closes them, so the caller must end the
        /// transaction after all related writes.
        /// </summary>
        public bool InsertRow(dstTempPayslipPensions.tblTempPayslipPensionsRow vdrTempPayslipPensions, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {

            bool blnRetValue = true;
            clsDALTempPayslipPensions clsDALTempPayslipPensions = new clsDALTempPayslipPensions();
            clsTempPayslipPensionsValidate clsTempPayslipPensionsValidate = new clsTempPayslipPensionsValidate();
            try
            {
                if (clsTempPayslipPensionsValidate.ValidateTempPayslipPensions(vdrTempPayslipPensions, ref rlsBLLMessage))
                {
                    // Both rcnn and rtrn go to the DAL by ref, so any object the DAL assigns to
                    // them replaces the caller's references.
                    blnRetValue = clsDALTempPayslipPensions.InsertRow(vdrTempPayslipPensions, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRetValue = false;
                }
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }


            return blnRetValue;
        }
        /// <summary>
        /// Validates, then updates the row outside any caller transaction; no key is passed
        /// separately, so the DAL has only the row to identify the record.
        /// </summary>
        public bool UpdateRow(dstTempPayslipPensions.tblTempPayslipPensionsRow vdrTempPayslipPensions, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetValue = true;
            clsDALTempPayslipPensions clsDALTempPayslipPensions = new clsDALTempPayslipPensions();
            clsTempPayslipPensionsValidate clsTempPayslipPensionsValidate = new clsTempPayslipPensionsValidate();
            try
            {
                if (clsTempPayslipPensionsValidate.ValidateTempPayslipPensions(vdrTempPayslipPensions, ref rlsBLLMessage))
                {
                    blnRetValue = clsDALTempPayslipPensions.UpdateRow(vdrTempPayslipPensions);
                }
                else
                {
                    blnRetValue = false;
                }
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }

            return blnRetValue;
        }
        /// <summary>
        /// Transactional form of UpdateRow: validation still runs first, and on success the update
        /// joins the caller's transaction through rcnn and rtrn.
        /// </summary>
        public bool UpdateRow(dstTempPayslipPensions.tblTempPayslipPensionsRow vdrTempPayslipPensions, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnRetValue = true;
            clsDALTempPayslipPensions clsDALTempPayslipPensions = new clsDALTempPayslipPensions();
            clsTempPayslipPensionsValidate clsTempPayslipPensionsValidate = new clsTempPayslipPensionsValidate();
            try
            {
                if (clsTempPayslipPensionsValidate.ValidateTempPayslipPensions(vdrTempPayslipPensions, ref rlsBLLMessage))
                {
                    blnRetValue = clsDALTempPayslipPensions.UpdateRow(vdrTempPayslipPensions, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRetValue = false;
                }
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }

            return blnRetValue;
        }

        /// <summary>
        /// Inserts or updates depending on lngPKTempPayslipPensions without calling the validator,
        /// so this path produces no validation messages.
        /// </summary>
        public bool SaveRow(dstTempPayslipPensions.tblTempPayslipPensionsRow vdrTempPayslipPensions, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetValue = true;
            clsDALTempPayslipPensions clsDALTempPayslipPensions = new clsDALTempPayslipPensions();
            try
            {
                // A key above zero means the row already exists: key 42 leads to UpdateRow, while
                // 0 or any negative key leads to InsertRow.
                if (vdrTempPayslipPensions.lngPKTempPayslipPensions > 0)
                {
                    blnRetValue = clsDALTempPayslipPensions.UpdateRow(vdrTempPayslipPensions);
                }
                else
                {
                    // Only this branch passes rintPKRowJustInserted on, so after an update it
                    // still holds the caller's value.
                    blnRetValue = clsDALTempPayslipPensions.InsertRow(vdrTempPayslipPensions, ref rintPKRowJustInserted);
                }
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }

            return blnRetValue;
        }

        /// <summary>
        /// Transactional SaveRow: the same key test picks update or insert, and both branches run
        /// on the caller's rcnn and rtrn, so the caller can roll a save back together with its
        /// other writes.
        /// </summary>
        public bool SaveRow(dstTempPayslipPensions.tblTempPayslipPensionsRow vdrTempPayslipPensions, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnRetValue = true;
            clsDALTempPayslipPensions clsDALTempPayslipPensions = new clsDALTempPayslipPensions();
            try
            {
                if (vdrTempPayslipPensions.lngPKTempPayslipPensions > 0)
                {
                    blnRetValue = clsDALTempPayslipPensions.UpdateRow(vdrTempPayslipPensions, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRetValue = clsDALTempPayslipPensions.InsertRow(vdrTempPayslipPensions, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }

            return blnRetValue;
        }


        /// <summary>
        /// Fills rdtTempPayslipPensions with the rows the DAL selects for user key vintFK; vintFK
        /// is not range-checked here, so 0 is passed straight through.
        /// </summary>
        public bool GetRowsByFKUser(int vintFK, ref dstTempPayslipPensions.tblTempPayslipPensionsDataTable rdtTempPayslipPensions)
        {
            bool blnRetValue = true;
            clsDALTempPayslipPensions clsDALTempPayslipPensions = new clsDALTempPayslipPensions();

            try
            {
                blnRetValue = clsDALTempPayslipPensions.SelectByFKUser(vintFK, ref rdtTempPayslipPensions);
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }


            return blnRetValue;
        }

        /// <summary>
        /// Pay-linked counterpart of GetRowsByFKUser, using the DAL's SelectByFKPay.
        /// </summary>
        public bool GetRowsByFKPay(int vintFK, ref dstTempPayslipPensions.tblTempPayslipPensionsDataTable rdtTempPayslipPensions)
        {
            bool blnRetValue = true;
            clsDALTempPayslipPensions clsDALTempPayslipPensions = new clsDALTempPayslipPensions();

            try
            {
                blnRetValue = clsDALTempPayslipPensions.SelectByFKPay(vintFK, ref rdtTempPayslipPensions);
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }


            return blnRetValue;
        }

        /// <summary>
        /// Employee-linked lookup via SelectByFKEmployee; no row count is checked here, so the bool
        /// reflects only the DAL's outcome.
        /// </summary>
        public bool GetRowsByFKEmployee(int vintFK, ref dstTempPayslipPensions.tblTempPayslipPensionsDataTable rdtTempPayslipPensions)
        {
            bool blnRetValue = true;
            clsDALTempPayslipPensions clsDALTempPayslipPensions = new clsDALTempPayslipPensions();

            try
            {
                blnRetValue = clsDALTempPayslipPensions.SelectByFKEmployee(vintFK, ref rdtTempPayslipPensions);
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }


            return blnRetValue;
        }

        /// <summary>
        /// Deletes all rows the DAL matches to user key vintFK. These FK deletes take no connection
        /// or transaction, so they cannot join a caller's transaction.
        /// </summary>
        public bool DeleteRowsByFKUser(int vintFK)
        {
            bool blnRetValue = true;
            clsDALTempPayslipPensions clsDALTempPayslipPensions = new clsDALTempPayslipPensions();

            try
            {
                blnRetValue = clsDALTempPayslipPensions.DeleteByFKUser(vintFK);
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }

            return blnRetValue;
        }

        /// <summary>
        /// Deletes rows tied to pay key vintFK through DeleteByFKPay and returns the DAL's flag
        /// unchanged.
        /// </summary>
        public bool DeleteRowsByFKPay(int vintFK)
        {
            bool blnRetValue = true;
            clsDALTempPayslipPensions clsDALTempPayslipPensions = new clsDALTempPayslipPensions();

            try
            {
                blnRetValue = clsDALTempPayslipPensions.DeleteByFKPay(vintFK);
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }

            return blnRetValue;
        }

        /// <summary>
        /// Deletes rows tied to employee key vintFK; like the other deletes, it skips validation
        /// and messages entirely.
        /// </summary>
        public bool DeleteRowsByFKEmployee(int vintFK)
        {
            bool blnRetValue = true;
            clsDALTempPayslipPensions clsDALTempPayslipPensions = new clsDALTempPayslipPensions();

            try
            {
                blnRetValue = clsDALTempPayslipPensions.DeleteByFKEmployee(vintFK);
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }

            return blnRetValue;
        }


    }
}
