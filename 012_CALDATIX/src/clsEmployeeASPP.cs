/*
 * Business-layer access to employee ASPP rows: each method creates a new clsDALEmployeeASPP,
 * forwards to the matching data access call and returns its bool. InsertRow and UpdateRow run
 * clsEmployeeASPPValidate on the row and the caller's message list first and reach the database
 * only when it returns true. SaveRow chooses update or insert from the primary key with no
 * validation. Besides primary-key operations, it can select or delete all rows that share a value
 * of either of two foreign keys, one for an employee and one for an RTILog. Writes have overloads
 * that pass the caller's connection and transaction by ref, and exceptions are rethrown to the
 * caller.
 */
using System;
using System.Collections.Generic;
using System.Web;
using BELNETIX;
using System.Data.SqlClient;

namespace CALDATIX
{
    public class clsEmployeeASPP
    {
        /// <summary>
        /// Loads the employee ASPP row keyed by vintPK into the caller's table. The table is passed
        /// by ref for the data access layer to fill, and SelectRow's bool is returned.
        /// </summary>
        public bool GetEmployeeASPPRow(int vintPK, ref dstEmployeeASPP.tblEmployeeASPPDataTable rdtEmployeeASPP)
        {
            bool blnRes = true;

            // Every call builds its own data access object, so nothing is shared between calls or
            // between methods of this class.
            clsDALEmployeeASPP clsDALEmployeeASPP = new clsDALEmployeeASPP();

            try
            {
                blnRes = clsDALEmployeeASPP.SelectRow(vintPK, ref rdtEmployeeASPP);
            }

            catch (SqlException SQLex)
            {
                //Error on sql while selecting EmployeeASPP by primary key
                blnRes = false;
                // The SqlException is rethrown, so the caller gets the database error and this
                // method returns no value.
                throw SQLex;

            }
            catch (Exception ex)
            {
                //General error while selecting EmployeeASPP by primary key
                blnRes = false;
                throw ex;
            }
            return blnRes;
        }

        /// <summary>
        /// Reads every employee ASPP row into the caller's table through SelectRows.
        /// </summary>
        public bool GetEmployeeASPPRows(ref dstEmployeeASPP.tblEmployeeASPPDataTable rdtEmployeeASPP)
        {
            bool blnRes = true;

            clsDALEmployeeASPP clsDALEmployeeASPP = new clsDALEmployeeASPP();

            try
            {
                blnRes = clsDALEmployeeASPP.SelectRows(ref rdtEmployeeASPP);
            }

            catch (SqlException SQLex)
            {
                //Error on sql while selecting all EmployeeASPPs
                blnRes = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                //General error while selecting all EmployeeASPPs
                blnRes = false;
                throw ex;
            }
            return blnRes;
        }

        /// <summary>
        /// Deletes the one row keyed by vintPK. No check runs here first, so how a missing key is
        /// reported depends on DeleteRow.
        /// </summary>
        public bool DeleteEmployeeASPPRow(int vintPK)
        {
            bool blnRes = true;

            clsDALEmployeeASPP clsDALEmployeeASPP = new clsDALEmployeeASPP();

            try
            {

                blnRes = clsDALEmployeeASPP.DeleteRow(vintPK);

            }

            catch (SqlException SQLex)
            {
                //Error on sql while deleting EmployeeASPP
                blnRes = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                //General error while deleting EmployeeASPP
                blnRes = false;
                throw ex;
            }
            return blnRes;
        }

        /// <summary>
        /// Clears all employee ASPP rows with no filter, including rows for every employee and
        /// every RTILog.
        /// </summary>
        public bool DeleteEmployeeASPPRows()
        {
            bool blnRes = true;

            clsDALEmployeeASPP clsDALEmployeeASPP = new clsDALEmployeeASPP();

            try
            {
                blnRes = clsDALEmployeeASPP.DeleteRows();
            }

            catch (SqlException SQLex)
            {
                //Error on sql while deleting EmployeeASPP
                blnRes = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                //General error while deleting EmployeeASPP
                blnRes = false;
                throw ex;
            }
            return blnRes;
        }

        /// <summary>
        /// Validate-then-insert outside any caller transaction. If validation fails, the method
        /// returns false, skips the database and leaves rintPKRowJustInserted unchanged.
        /// </summary>
        public bool InsertRow(dstEmployeeASPP.tblEmployeeASPPRow vdrEmployeeASPP, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRes = true;

            clsDALEmployeeASPP clsDALEmployeeASPP = new clsDALEmployeeASPP();
            clsEmployeeASPPValidate clsEmployeeASPPValidate = new clsEmployeeASPPValidate();

            try
            {

                // The caller's message list is passed by ref, so any messages added during
                // validation can be shown to the caller after a false return.
                if (clsEmployeeASPPValidate.ValidateEmployeeASPP(vdrEmployeeASPP, ref rlsBLLMessage))
                {
                    blnRes = clsDALEmployeeASPP.InsertRow(vdrEmployeeASPP, ref rintPKRowJustInserted);
                }
                else
                {
                    blnRes = false;
                }
            }
            catch (SqlException SQLex)
            {
                //Error on sql while inserting EmployeeASPP
                blnRes = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                //General error while inserting EmployeeASPP
                blnRes = false;
                throw ex;
            }
            return blnRes;
        }

        /// <summary>
        /// Insert on the caller's connection and transaction, both passed by ref. This method never
        /// commits or rolls back; the caller ends the transaction once all related writes are done.
        /// </summary>
        public bool InsertRow(dstEmployeeASPP.tblEmployeeASPPRow vdrEmployeeASPP, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRes = true;

            clsDALEmployeeASPP clsDALEmployeeASPP = new clsDALEmployeeASPP();
            clsEmployeeASPPValidate clsEmployeeASPPValidate = new clsEmployeeASPPValidate();

            try
            {

                if (clsEmployeeASPPValidate.ValidateEmployeeASPP(vdrEmployeeASPP, ref rlsBLLMessage))
                {
                    blnRes = clsDALEmployeeASPP.InsertRow(vdrEmployeeASPP, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRes = false;
                }
            }
            catch (SqlException SQLex)
            {
                //Error on sql while inserting EmployeeASPP
                blnRes = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                //General error while inserting EmployeeASPP
                blnRes = false;
                throw ex;
            }
            return blnRes;
        }

        /// <summary>
        /// Validates, then updates outside any caller transaction. A failed validation gives false
        /// and no update is attempted.
        /// </summary>
        public bool UpdateRow(dstEmployeeASPP.tblEmployeeASPPRow vdrEmployeeASPP, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRes = true;

            clsDALEmployeeASPP clsDALEmployeeASPP = new clsDALEmployeeASPP();
            clsEmployeeASPPValidate clsEmployeeASPPValidate = new clsEmployeeASPPValidate();

            try
            {

                if (clsEmployeeASPPValidate.ValidateEmployeeASPP(vdrEmployeeASPP, ref rlsBLLMessage))
                {
                    blnRes = clsDALEmployeeASPP.UpdateRow(vdrEmployeeASPP);

                }
                else
                {
                    blnRes = false;
                }
            }
            catch (SqlException SQLex)
            {
                //Error on sql while updating EmployeeASPP
                blnRes = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                //General error while updating EmployeeASPP
                blnRes = false;
                throw ex;
            }
            return blnRes;
        }

        /// <summary>
        /// Transactional update: the validator runs first, then the data access layer updates on
        /// the caller's connection and transaction.
        /// </summary>
        public bool UpdateRow(dstEmployeeASPP.tblEmployeeASPPRow vdrEmployeeASPP, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRes = true;

            clsDALEmployeeASPP clsDALEmployeeASPP = new clsDALEmployeeASPP();
            clsEmployeeASPPValidate clsEmployeeASPPValidate = new clsEmployeeASPPValidate();

            try
            {

                if (clsEmployeeASPPValidate.ValidateEmployeeASPP(vdrEmployeeASPP, ref rlsBLLMessage))
                {
                    blnRes = clsDALEmployeeASPP.UpdateRow(vdrEmployeeASPP, ref rcnn, ref rtrn);

                }
                else
                {
                    blnRes = false;
                }
            }
            catch (SqlException SQLex)
            {
                //Error on sql while updating EmployeeASPP
                blnRes = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                //General error while updating EmployeeASPP
                blnRes = false;
                throw ex;
            }
            return blnRes;
        }

        /// <summary>
        /// Saves without validation. Whether the primary key is positive is the only test that
        /// picks update or insert.
        /// </summary>
        public bool SaveRow(dstEmployeeASPP.tblEmployeeASPPRow vdrEmployeeASPP, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRes = true;

            clsDALEmployeeASPP clsDALEmployeeASPP = new clsDALEmployeeASPP();

            try
            {

                // Example: lngPKEmployeeASPP 15 updates row 15, while 0 or -1 is treated as new
                // and inserted, with the new key returned through rintPKRowJustInserted.
                if (vdrEmployeeASPP.lngPKEmployeeASPP > 0)
                {
                    blnRes = clsDALEmployeeASPP.UpdateRow(vdrEmployeeASPP);
                }
                else
                {
                    blnRes = clsDALEmployeeASPP.InsertRow(vdrEmployeeASPP, ref rintPKRowJustInserted);
                }


            }
            catch (SqlException SQLex)
            {
                //Error on sql while saving EmployeeASPP
                blnRes = false;
                throw SQLex;

            }
            catch (Exception ex)
            {
                //General error while saving EmployeeASPP
                blnRes = false;
                throw ex;
            }
            return blnRes;
        }

        /// <summary>
        /// Transactional SaveRow: the same key rule applies, and both paths run inside the caller's
        /// transaction.
        /// </summary>
        public bool SaveRow(dstEmployeeASPP.tblEmployeeASPPRow vdrEmployeeASPP, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRes = true;

            clsDALEmployeeASPP clsDALEmployeeASPP = new clsDALEmployeeASPP();

            try
            {

                if (vdrEmployeeASPP.lngPKEmployeeASPP > 0)
                {
                    blnRes = clsDALEmployeeASPP.UpdateRow(vdrEmployeeASPP, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRes = clsDALEmployeeASPP.InsertRow(vdrEmployeeASPP, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }


            }
            catch (SqlException SQLex)
            {
                //Error on sql while saving EmployeeASPP
                blnRes = false;
                throw SQLex;

            }
            catch (Exception ex)
            {
                //General error while saving EmployeeASPP
                blnRes = false;
                throw ex;
            }
            return blnRes;
        }

        /// <summary>
        /// Fills the caller's table with every row whose employee foreign key equals vintFK. Any
        /// number of rows may come back, including none, as SelectByFKEmployee reports.
        /// </summary>
        public bool GetRowsByFKEmployee(int vintFK, ref dstEmployeeASPP.tblEmployeeASPPDataTable rdtEmployeeASPP)
        {
            bool blnRes = true;

            clsDALEmployeeASPP clsDALEmployeeASPP = new clsDALEmployeeASPP();

            try
            {
                blnRes = clsDALEmployeeASPP.SelectByFKEmployee(vintFK, ref rdtEmployeeASPP);
            }

            catch (SqlException SQLex)
            {
                //Error on sql while selecting EmployeeASPPs by foreign key
                blnRes = false;
                // Rethrown as is, so a database failure while selecting by foreign key reaches the
                // caller as an exception.
                throw SQLex;

            }
            catch (Exception ex)
            {
                //General error while selecting EmployeeASPPs by foreign key
                blnRes = false;
                throw ex;
            }
            return blnRes;
        }

        /// <summary>
        /// Fills the caller's table with every row whose RTILog foreign key equals vintFK, through
        /// SelectByFKRTILog.
        /// </summary>
        public bool GetRowsByFKRTILog(int vintFK, ref dstEmployeeASPP.tblEmployeeASPPDataTable rdtEmployeeASPP)
        {
            bool blnRes = true;

            clsDALEmployeeASPP clsDALEmployeeASPP = new clsDALEmployeeASPP();

            try
            {
                blnRes = clsDALEmployeeASPP.SelectByFKRTILog(vintFK, ref rdtEmployeeASPP);
            }

            catch (SqlException SQLex)
            {
                //Error on sql while selecting EmployeeASPPs by foreign key
                blnRes = false;
                throw SQLex;

            }
            catch (Exception ex)
            {
                //General error while selecting EmployeeASPPs by foreign key
                blnRes = false;
                throw ex;
            }
            return blnRes;
        }

        /// <summary>
        /// Deletes every row linked to the employee key vintFK in one call; this can remove many
        /// rows and runs without a caller transaction.
        /// </summary>
        public bool DeleteRowsByFKEmployee(int vintFK)
        {
            bool blnRes = true;

            clsDALEmployeeASPP clsDALEmployeeASPP = new clsDALEmployeeASPP();

            try
            {
                // The result is DeleteByFKEmployee's bool, and this method adds no check of the
                // key before deleting.
                blnRes = clsDALEmployeeASPP.DeleteByFKEmployee(vintFK);
            }

            catch (SqlException SQLex)
            {
                //Error on sql while deleting EmployeeASPPs by foreign key
                blnRes = false;
                throw SQLex;

            }
            catch (Exception ex)
            {
                //General error while deleting EmployeeASPPs by foreign key
                blnRes = false;
                throw ex;
            }
            return blnRes;
        }

        /// <summary>
        /// Deletes every row linked to the RTILog key vintFK in one call, with no caller
        /// transaction and no confirmation step.
        /// </summary>
        public bool DeleteRowsByFKRTILog(int vintFK)
        {
            bool blnRes = true;

            clsDALEmployeeASPP clsDALEmployeeASPP = new clsDALEmployeeASPP();

            try
            {
                // The bool returned is DeleteByFKRTILog's; failures arrive as rethrown exceptions
                // rather than as false.
                blnRes = clsDALEmployeeASPP.DeleteByFKRTILog(vintFK);
            }

            catch (SqlException SQLex)
            {
                //Error on sql while deleting EmployeeASPPs by foreign key
                blnRes = false;
                throw SQLex;

            }
            catch (Exception ex)
            {
                //General error while deleting EmployeeASPPs by foreign key
                blnRes = false;
                throw ex;
            }
            return blnRes;
        }

    }
}
