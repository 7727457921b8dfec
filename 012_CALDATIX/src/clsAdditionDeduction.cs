/*
 * Passes addition/deduction work from callers to clsDALAdditionDeduction and hands back the bool
 * that the data layer reports. Each public method creates a fresh data-layer object, so the class
 * keeps no state between calls. InsertRow and UpdateRow first run clsAdditionDeductionValidate and
 * reach the database only when it returns true. SaveRow picks insert or update from the row's key
 * without running that validator. Overloads that take a SqlConnection and SqlTransaction pass them
 * straight on and never commit, roll back or close them.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Windows.Forms;
using BELNETIX;

namespace CALDATIX
{
    /// <summary>
    /// Has no fields, so a caller can reuse one instance or create a new one for each call with the
    /// same effect.
    /// </summary>
    public class clsAdditionDeduction
    {
        #region GetRows
        /// <summary>
        /// Looks up one row by key vintPK. The table goes by ref, so the data layer can fill the
        /// caller's table or assign a new instance to the caller's variable. The returned bool is
        /// whatever SelectRow reports.
        /// </summary>
        public bool GetAdditionDeductionRow(int vintPK,
                ref dstAdditionDeduction.tblAdditionDeductionDataTable rdtAdditionDeduction)
        {
            // Starts true, but the data-layer result replaces it before any return, so this
            // starting value never reaches the caller.
            bool blnFoundRows = true;

            // A new data-layer object is built on every call, so nothing held by this class
            // carries over from an earlier call.
            clsDALAdditionDeduction objDALAdditionDeduction = new clsDALAdditionDeduction();

            try
            {
                blnFoundRows = objDALAdditionDeduction.SelectRow(vintPK, ref rdtAdditionDeduction);
            }
            catch (SqlException ex)
            {
                blnFoundRows = false;
                // Errors are rethrown, not turned into a false return, so callers must handle
                // exceptions as well as check the bool result.
                throw ex;
            }
            catch (Exception ex)
            {
                blnFoundRows = false;
                // Non-SQL failures take the same path, so the method returns normally only when
                // SelectRow itself returned.
                throw ex;
            }

            return blnFoundRows;
        }

        /// <summary>
        /// Loads whatever SelectRows returns into the caller's table. No key or filter is passed,
        /// so which rows come back is decided entirely inside the data layer.
        /// </summary>
        public bool GetAdditionDeductionRows(
            ref dstAdditionDeduction.tblAdditionDeductionDataTable rdtAdditionDeduction)
        {
            bool blnFoundRows = true;

            clsDALAdditionDeduction objDALAdditionDeduction = new clsDALAdditionDeduction();

            try
            {
                blnFoundRows = objDALAdditionDeduction.SelectRows(ref rdtAdditionDeduction);
            }
            catch (SqlException ex)
            {
                blnFoundRows = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnFoundRows = false;
                throw ex;
            }

            return blnFoundRows;
        }
        #endregion GetRows

        #region DeleteRows
        /// <summary>
        /// Deletes by primary key and returns DeleteRow's own bool. How a key with no matching row
        /// is reported depends on the data layer, not on this method.
        /// </summary>
        public bool DeleteAdditionDeductionRow(int vintPK)
        {
            bool blnSuccess = true;

            clsDALAdditionDeduction objDALAdditionDeduction = new clsDALAdditionDeduction();

            try
            {
                blnSuccess = objDALAdditionDeduction.DeleteRow(vintPK);
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Calls DeleteRows with no argument, so any limit on which rows are removed is set inside
        /// the data layer.
        /// </summary>
        public bool DeleteAdditionDeductionRows()
        {
            bool blnSuccess = true;

            clsDALAdditionDeduction objDALAdditionDeduction = new clsDALAdditionDeduction();

            try
            {
                blnSuccess = objDALAdditionDeduction.DeleteRows();
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }
        #endregion DeleteRows

        #region InsertRows
        /// <summary>
        /// Validation runs before any database work. If the validator returns false, this method
        /// returns false and the data layer is never called, and rintPKRowJustInserted keeps
        /// whatever value the caller passed in. Otherwise the result and the new key come from the
        /// data layer's InsertRow.
        /// </summary>
        public bool InsertRow(dstAdditionDeduction.tblAdditionDeductionRow vdrAdditionDeduction,
            ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;

            clsDALAdditionDeduction objDALAdditionDeduction = new clsDALAdditionDeduction();
            // The validator is created per call, like the data-layer object, so no messages or
            // state carry over between inserts.
            clsAdditionDeductionValidate objAdditionDeductionValidate = new clsAdditionDeductionValidate();

            try
            {
                // The validator gets rlsBLLMessage by ref, so any messages it records reach the
                // caller's list and can explain a false return.
                if (objAdditionDeductionValidate.ValidateAdditionDeduction(vdrAdditionDeduction, ref rlsBLLMessage))
                {
                    blnSuccess = objDALAdditionDeduction.InsertRow(vdrAdditionDeduction, ref rintPKRowJustInserted);
                }
                else
                {
                    // A failed validation is reported only through this false result and the
                    // message list; no exception is raised for it.
                    blnSuccess = false;
                }
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Same validate-then-insert flow as the overload above, but the insert runs on the
        /// caller's rcnn and rtrn. This method neither commits, rolls back nor closes them, so
        /// after a false return or an exception the caller decides what happens to the transaction.
        /// </summary>
        public bool InsertRow(dstAdditionDeduction.tblAdditionDeductionRow vdrAdditionDeduction,
            ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;

            clsDALAdditionDeduction objDALAdditionDeduction = new clsDALAdditionDeduction();
            clsAdditionDeductionValidate objAdditionDeductionValidate = new clsAdditionDeductionValidate();

            try
            {
                if (objAdditionDeductionValidate.ValidateAdditionDeduction(vdrAdditionDeduction, ref rlsBLLMessage))
                {
                    // rcnn and rtrn go on by ref, so whatever the variables hold after the
                    // data-layer call is what the caller sees.
                    blnSuccess = objDALAdditionDeduction.InsertRow(vdrAdditionDeduction, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }
        #endregion InsertRows

        #region UpdateRows
        /// <summary>
        /// Validates the row and, only if that passes, calls the data layer's UpdateRow with the
        /// same row. Nothing about the row is changed here first.
        /// </summary>
        public bool UpdateRow(dstAdditionDeduction.tblAdditionDeductionRow vdrAdditionDeduction,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;

            clsDALAdditionDeduction objDALAdditionDeduction = new clsDALAdditionDeduction();
           clsAdditionDeductionValidate objAdditionDeductionValidate = new clsAdditionDeductionValidate();

            try
            {
                if (objAdditionDeductionValidate.ValidateAdditionDeduction(vdrAdditionDeduction,
                        ref rlsBLLMessage))
                {
                    // The bool from the data layer is returned as is. A validation failure never
                    // gets this far.
                    blnSuccess = objDALAdditionDeduction.UpdateRow(vdrAdditionDeduction);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Transactional form of UpdateRow. The caller's connection and transaction are used for
        /// the update and left open and uncommitted here, whatever the outcome.
        /// </summary>
        public bool UpdateRow(dstAdditionDeduction.tblAdditionDeductionRow vdrAdditionDeduction,
            ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;

            clsDALAdditionDeduction objDALAdditionDeduction = new clsDALAdditionDeduction();
            clsAdditionDeductionValidate objAdditionDeductionValidate = new clsAdditionDeductionValidate();

            try
            {
                if (objAdditionDeductionValidate.ValidateAdditionDeduction(vdrAdditionDeduction,
                        ref rlsBLLMessage))
                {
                    // The same row goes to the data layer inside the caller's transaction, so its
                    // effect stays pending until the caller ends that transaction.
                    blnSuccess = objDALAdditionDeduction.UpdateRow(vdrAdditionDeduction, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }
        #endregion UpdateRows

        #region SaveRows
        /// <summary>
        /// Chooses update or insert from lngPKAdditionDeduction alone. Unlike InsertRow and
        /// UpdateRow, it calls no validator before going to the data layer.
        /// </summary>
        public bool SaveRow(dstAdditionDeduction.tblAdditionDeductionRow vdrAdditionDeduction,
            ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;

            clsDALAdditionDeduction objDALAdditionDeduction = new clsDALAdditionDeduction();

            try
            {
                // Example: a key of 42 goes to UpdateRow and leaves rintPKRowJustInserted as
                // passed. A key of 0, or any negative value, goes to InsertRow, which can set it
                // through the ref argument.
                if (vdrAdditionDeduction.lngPKAdditionDeduction > 0)
                {
                    blnSuccess = objDALAdditionDeduction.UpdateRow(vdrAdditionDeduction);
                }
                else
                {
                    blnSuccess = objDALAdditionDeduction.InsertRow(vdrAdditionDeduction, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Transactional form of SaveRow. The same key test decides the branch, and both branches
        /// run on rcnn and rtrn without committing, rolling back or closing them.
        /// </summary>
        public bool SaveRow(dstAdditionDeduction.tblAdditionDeductionRow vdrAdditionDeduction,
            ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;

            clsDALAdditionDeduction objDALAdditionDeduction = new clsDALAdditionDeduction();

            try
            {
                // Key above zero means update; zero or less means insert. A caller that seeds a
                // new row with key 0 therefore always reaches the insert branch.
                if (vdrAdditionDeduction.lngPKAdditionDeduction > 0)
                {
                    blnSuccess = objDALAdditionDeduction.UpdateRow(vdrAdditionDeduction, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = objDALAdditionDeduction.InsertRow(vdrAdditionDeduction, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }
        #endregion SaveRows

        #region GetRowsByFK

        /// <summary>
        /// Loads rows for the given company key through SelectByFKCompany into the caller's table.
        /// The GetRowsByFK methods that follow use the same pattern and differ only in which
        /// data-layer select they call.
        /// </summary>
        public bool GetRowsByFKCompany(int vintFK,
                ref dstAdditionDeduction.tblAdditionDeductionDataTable rdtAdditionDeduction)
        {
            bool blnFoundRows = true;

            clsDALAdditionDeduction objDALAdditionDeduction = new clsDALAdditionDeduction();

            try
            {
                blnFoundRows = objDALAdditionDeduction.SelectByFKCompany(vintFK, ref rdtAdditionDeduction);
            }
            catch (SqlException ex)
            {
                blnFoundRows = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnFoundRows = false;
                throw ex;
            }

            return blnFoundRows;
        }
        /// <summary>
        /// Same pattern as GetRowsByFKCompany, using the data layer's general-ledger select.
        /// </summary>
        public bool GetRowsByFKGeneralLedger(int vintFK,
                ref dstAdditionDeduction.tblAdditionDeductionDataTable rdtAdditionDeduction)
        {
            bool blnFoundRows = true;

            clsDALAdditionDeduction objDALAdditionDeduction = new clsDALAdditionDeduction();

            try
            {
                blnFoundRows = objDALAdditionDeduction.SelectByFKGeneralLedger(vintFK, ref rdtAdditionDeduction);
            }
            catch (SqlException ex)
            {
                blnFoundRows = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnFoundRows = false;
                throw ex;
            }

            return blnFoundRows;
        }
        /// <summary>
        /// Same pattern, using the data layer's customer select. The bool result is
        /// SelectByFKCustomer's own.
        /// </summary>
        public bool GetRowsByFKCustomer(int vintFK,
                ref dstAdditionDeduction.tblAdditionDeductionDataTable rdtAdditionDeduction)
        {
            bool blnFoundRows = true;

            clsDALAdditionDeduction objDALAdditionDeduction = new clsDALAdditionDeduction();

            try
            {
                blnFoundRows = objDALAdditionDeduction.SelectByFKCustomer(vintFK, ref rdtAdditionDeduction);
            }
            catch (SqlException ex)
            {
                blnFoundRows = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnFoundRows = false;
                throw ex;
            }

            return blnFoundRows;
        }
        /// <summary>
        /// Same pattern, using the data layer's billing-rate select.
        /// </summary>
        public bool GetRowsByFKBillingRate(int vintFK,
                ref dstAdditionDeduction.tblAdditionDeductionDataTable rdtAdditionDeduction)
        {
            bool blnFoundRows = true;

            clsDALAdditionDeduction objDALAdditionDeduction = new clsDALAdditionDeduction();

            try
            {
                blnFoundRows = objDALAdditionDeduction.SelectByFKBillingRate(vintFK, ref rdtAdditionDeduction);
            }
            catch (SqlException ex)
            {
                blnFoundRows = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnFoundRows = false;
                throw ex;
            }

            return blnFoundRows;
        }
        /// <summary>
        /// Same pattern, using the data layer's department select, the last of these lookups.
        /// </summary>
        public bool GetRowsByFKDepartment(int vintFK,
                ref dstAdditionDeduction.tblAdditionDeductionDataTable rdtAdditionDeduction)
        {
            bool blnFoundRows = true;

            clsDALAdditionDeduction objDALAdditionDeduction = new clsDALAdditionDeduction();

            try
            {
                blnFoundRows = objDALAdditionDeduction.SelectByFKDepartment(vintFK, ref rdtAdditionDeduction);
            }
            catch (SqlException ex)
            {
                blnFoundRows = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnFoundRows = false;
                throw ex;
            }

            return blnFoundRows;
        }
        #endregion GetRowsByFK

        #region DeleteRowsByFK

        /// <summary>
        /// Passes vintFK to DeleteByFKCompany and returns its bool. The four DeleteRowsByFK methods
        /// after it differ only in the data-layer method they call.
        /// </summary>
        public bool DeleteRowsByFKCompany(int vintFK)
        {
            bool blnSuccess = true;

            clsDALAdditionDeduction objDALAdditionDeduction = new clsDALAdditionDeduction();

            try
            {
                blnSuccess = objDALAdditionDeduction.DeleteByFKCompany(vintFK);
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }
        /// <summary>
        /// Deletes through DeleteByFKGeneralLedger. As elsewhere, errors come back as exceptions,
        /// not as a false result.
        /// </summary>
        public bool DeleteRowsByFKGeneralLedger(int vintFK)
        {
            bool blnSuccess = true;

            clsDALAdditionDeduction objDALAdditionDeduction = new clsDALAdditionDeduction();

            try
            {
                blnSuccess = objDALAdditionDeduction.DeleteByFKGeneralLedger(vintFK);
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }
        /// <summary>
        /// Deletes through DeleteByFKCustomer, with the same rethrow behavior.
        /// </summary>
        public bool DeleteRowsByFKCustomer(int vintFK)
        {
            bool blnSuccess = true;

            clsDALAdditionDeduction objDALAdditionDeduction = new clsDALAdditionDeduction();

            try
            {
                blnSuccess = objDALAdditionDeduction.DeleteByFKCustomer(vintFK);
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }
        /// <summary>
        /// Deletes through DeleteByFKBillingRate, with the same rethrow behavior.
        /// </summary>
        public bool DeleteRowsByFKBillingRate(int vintFK)
        {
            bool blnSuccess = true;

            clsDALAdditionDeduction objDALAdditionDeduction = new clsDALAdditionDeduction();

            try
            {
                blnSuccess = objDALAdditionDeduction.DeleteByFKBillingRate(vintFK);
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }
        /// <summary>
        /// Deletes through DeleteByFKDepartment. This method uses no connection or transaction
        /// argument, so the data layer runs the delete on its own terms.
        /// </summary>
        public bool DeleteRowsByFKDepartment(int vintFK)
        {
            bool blnSuccess = true;

            clsDALAdditionDeduction objDALAdditionDeduction = new clsDALAdditionDeduction();

            try
            {
                blnSuccess = objDALAdditionDeduction.DeleteByFKDepartment(vintFK);
            }
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }
        #endregion DeleteRowsByFK

    }
}
