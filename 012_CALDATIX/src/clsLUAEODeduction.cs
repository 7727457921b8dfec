/*
 * Business-layer wrapper over clsDALLUAEODeduction. Each public method creates a fresh data-access
 * object, forwards the call, and returns that object's boolean result, so nothing is kept between
 * calls. InsertRow and UpdateRow first call clsLUAEODeductionValidate.ValidateLUAEODeduction with
 * the caller's message list, and they reach the data layer only when it returns true. SaveRow
 * picks update or insert from the row's key. Overloads that take a connection and transaction pass
 * both through, so several writes can share one transaction the caller owns. Errors are rethrown,
 * not turned into false.
 */
using System;
using System.Collections.Generic;
using BELNETIX;
using DraleRix;

namespace CALDATIX
{
    /// <summary>
    /// The class holds no fields, so instances are interchangeable and each call builds its own
    /// data-access and validator objects.
    /// </summary>
    public class clsLUAEODeduction
    {
        /// <summary>
        /// Get a specific row
        /// Return true/false
        /// </summary>
        public bool GetLUAEODeductionRow(Int32 vintPK, ref dstLUAEODeduction.tblLUAEODeductionDataTable rdtLUAEODeduction)
        {
            // The data layer's result replaces this before return; the starting true is never
            // returned on its own, because any exception leaves by rethrow.
            bool blnReturnValue = true;
            clsDALLUAEODeduction objDALLUAEODeduction = new clsDALLUAEODeduction();

            try
            {
                // vintPK goes straight through with no range check, so a zero or negative key
                // reaches SelectRow unchanged; the caller's table comes back through the ref
                // parameter.
                blnReturnValue = objDALLUAEODeduction.SelectRow(vintPK, ref rdtLUAEODeduction);
            }
            catch (System.Data.SqlClient.SqlException exSQL)
            {
                blnReturnValue = false;
                // SQL errors are rethrown rather than mapped to false, so callers need both a
                // false check and exception handling.
                throw exSQL;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            return blnReturnValue;
        }

        /// <summary>
        /// Get all rows
        /// Return true/false
        /// </summary>
        public bool GetLUAEODeductionRows(ref dstLUAEODeduction.tblLUAEODeductionDataTable rdtLUAEODeduction)
        {
            bool blnReturnValue = true;
            clsDALLUAEODeduction objDALLUAEODeduction = new clsDALLUAEODeduction();

            try
            {
                // Fills the caller's table with every row through the ref parameter; the boolean
                // returned is whatever SelectRows reports.
                blnReturnValue = objDALLUAEODeduction.SelectRows(ref rdtLUAEODeduction);
            }
            catch (System.Data.SqlClient.SqlException exSQL)
            {
                blnReturnValue = false;
                throw exSQL;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                // General exceptions follow the same pattern: the flag is cleared and the
                // exception propagates, so an error never comes back as a plain false.
                throw ex;
            }
            return blnReturnValue;
        }

        /// <summary>
        /// Delete a specific row
        /// Return true/false
        /// </summary>
        public bool DeleteLUAEODeductionRow(Int32 vintPK)
        {
            bool blnReturnValue = true;
            clsDALLUAEODeduction objDALLUAEODeduction = new clsDALLUAEODeduction();

            try
            {
                // Delete by key runs without validation and takes no message list, so failure
                // shows only as false or as an exception.
                blnReturnValue = objDALLUAEODeduction.DeleteRow(vintPK);
            }
            catch (System.Data.SqlClient.SqlException exSQL)
            {
                blnReturnValue = false;
                throw exSQL;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            return blnReturnValue;
        }

        /// <summary>
        /// Delete all rows
        /// Return true/false
        /// </summary>
        public bool DeleteLUAEODeductionRows()
        {
            bool blnReturnValue = true;
            clsDALLUAEODeduction objDALLUAEODeduction = new clsDALLUAEODeduction();

            try
            {
                // No key or filter is passed, so the delete covers the whole set of rows that
                // DeleteRows targets.
                blnReturnValue = objDALLUAEODeduction.DeleteRows();
            }
            catch (System.Data.SqlClient.SqlException exSQL)
            {
                blnReturnValue = false;
                throw exSQL;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            return blnReturnValue;
        }

        /// <summary>
        /// Insert a single row
        /// Return true/false
        /// </summary>
        public bool InsertRow(dstLUAEODeduction.tblLUAEODeductionRow vdrLUAEODeduction, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturnValue = true;
            clsDALLUAEODeduction objDALLUAEODeduction = new clsDALLUAEODeduction();
            // The validator is created per call; the caller's message list is the only thing
            // carried between validation and the caller.
            clsLUAEODeductionValidate objLUAEODeductionValidate = new clsLUAEODeductionValidate();

            try
            {
                // Validation gates the insert: on false the data layer is not called, and
                // rintPKRowJustInserted keeps the value the caller passed in.
                if (objLUAEODeductionValidate.ValidateLUAEODeduction(vdrLUAEODeduction, ref rlsBLLMessage))
                {
                    // On success the data layer sets rintPKRowJustInserted to the new row's key.
                    blnReturnValue = objDALLUAEODeduction.InsertRow(vdrLUAEODeduction, ref rintPKRowJustInserted);
                }
                else
                {
                    // Validation failure returns false, and any reasons the validator recorded
                    // stay in rlsBLLMessage for the caller.
                    blnReturnValue = false;
                }
            }
            catch (System.Data.SqlClient.SqlException exSQL)
            {
                blnReturnValue = false;
                throw exSQL;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            return blnReturnValue;
        }

        /// <summary>
        /// Insert a single row with transaction
        /// Return true/false
        /// </summary>
        public bool InsertRow(dstLUAEODeduction.tblLUAEODeductionRow vdrLUAEODeduction, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnReturnValue = true;
            clsDALLUAEODeduction objDALLUAEODeduction = new clsDALLUAEODeduction();
            clsLUAEODeductionValidate objLUAEODeductionValidate = new clsLUAEODeductionValidate();

            try
            {
                // A validation failure returns false before the connection or transaction is used,
                // so commit or rollback stays with the caller.
                if (objLUAEODeductionValidate.ValidateLUAEODeduction(vdrLUAEODeduction, ref rlsBLLMessage))
                {
                    // The caller's connection and transaction are passed by ref; this method
                    // itself does not open, commit or roll back either one.
                    blnReturnValue = objDALLUAEODeduction.InsertRow(vdrLUAEODeduction, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturnValue = false;
                }
            }
            catch (System.Data.SqlClient.SqlException exSQL)
            {
                blnReturnValue = false;
                throw exSQL;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            return blnReturnValue;
        }

        /// <summary>
        /// Update a row
        /// Return true/false
        /// </summary>
        public bool UpdateRow(dstLUAEODeduction.tblLUAEODeductionRow vdrLUAEODeduction, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturnValue = true;
            clsDALLUAEODeduction objDALLUAEODeduction = new clsDALLUAEODeduction();
            clsLUAEODeductionValidate objLUAEODeductionValidate = new clsLUAEODeductionValidate();

            try
            {
                // UpdateRow makes the same validator call as InsertRow; when it returns false, no
                // update is sent to the data layer.
                if (objLUAEODeductionValidate.ValidateLUAEODeduction(vdrLUAEODeduction, ref rlsBLLMessage))
                {
                    blnReturnValue = objDALLUAEODeduction.UpdateRow(vdrLUAEODeduction);
                }
                else
                {
                    blnReturnValue = false;
                }
            }
            catch (System.Data.SqlClient.SqlException exSQL)
            {
                blnReturnValue = false;
                throw exSQL;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            return blnReturnValue;
        }

        /// <summary>
        /// Update a row with transaction
        /// Return true/false
        /// </summary>
        public bool UpdateRow(dstLUAEODeduction.tblLUAEODeductionRow vdrLUAEODeduction, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnReturnValue = true;
            clsDALLUAEODeduction objDALLUAEODeduction = new clsDALLUAEODeduction();
            clsLUAEODeductionValidate objLUAEODeductionValidate = new clsLUAEODeductionValidate();

            try
            {
                if (objLUAEODeductionValidate.ValidateLUAEODeduction(vdrLUAEODeduction, ref rlsBLLMessage))
                {
                    // The caller's connection and transaction pass through unchanged, so this
                    // update can share the caller's unit of work with other writes.
                    blnReturnValue = objDALLUAEODeduction.UpdateRow(vdrLUAEODeduction, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturnValue = false;
                }
            }
            catch (System.Data.SqlClient.SqlException exSQL)
            {
                blnReturnValue = false;
                throw exSQL;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            return blnReturnValue;
        }

        /// <summary>
        /// Save a row (insert/update)
        /// Return true/false
        /// </summary>
        public bool SaveRow(dstLUAEODeduction.tblLUAEODeductionRow vdrLUAEODeduction, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturnValue = true;
            clsDALLUAEODeduction objDALLUAEODeduction = new clsDALLUAEODeduction();

            // SaveRow goes straight to the data layer without the validation step that InsertRow
            // and UpdateRow perform. Example: a row with lngPKLUAEODeduction 15 is updated in
            // place; a row with 0 or a negative key is inserted, and its new key is returned in
            // rintPKRowJustInserted, which the update path leaves untouched.
            try
            {
                // If PK more than 0 update else insert
                if (vdrLUAEODeduction.lngPKLUAEODeduction > 0)
                {
                    // Update a row = true/false
                    blnReturnValue = objDALLUAEODeduction.UpdateRow(vdrLUAEODeduction);
                }
                else
                {
                    // Insert a row = true/false
                    blnReturnValue = objDALLUAEODeduction.InsertRow(vdrLUAEODeduction, ref rintPKRowJustInserted);
                }
            }
            catch (System.Data.SqlClient.SqlException exSQL)
            {
                blnReturnValue = false;
                throw exSQL;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            return blnReturnValue;
        }

        /// <summary>
        /// Save a row with transaction (insert/update)
        /// Return true/false
        /// </summary>
        public bool SaveRow(dstLUAEODeduction.tblLUAEODeductionRow vdrLUAEODeduction, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnReturnValue = true;
            clsDALLUAEODeduction objDALLUAEODeduction = new clsDALLUAEODeduction();

            // Same key rule as the other SaveRow overload, but both branches use the caller's
            // connection and transaction, so an insert and later updates can be committed
            // together.
            try
            {
                // If PK more than 0 update else insert
                if (vdrLUAEODeduction.lngPKLUAEODeduction > 0)
                {
                    // Update a row = true/false
                    blnReturnValue = objDALLUAEODeduction.UpdateRow(vdrLUAEODeduction, ref rcnn, ref rtrn);
                }
                else
                {
                    // Insert a row = true/false
                    blnReturnValue = objDALLUAEODeduction.InsertRow(vdrLUAEODeduction, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (System.Data.SqlClient.SqlException exSQL)
            {
                blnReturnValue = false;
                throw exSQL;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            return blnReturnValue;
        }
    }
}
