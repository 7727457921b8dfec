/*
 * Business-layer access to NI code lookup rows through clsDALLUNICode, with each method building
 * its own data-access object and keeping no state. Reads and deletes forward straight to the data
 * layer. InsertRow and UpdateRow call clsLUNICodeValidate.ValidateLUNICode first and return false
 * without writing when it fails. SaveRow chooses update or insert from the row's key without
 * validating. GetPKFromNICodeName resolves a code string to its key by reading the first row of a
 * table the data layer fills. Connection and transaction overloads pass the caller's objects
 * through, and errors are rethrown rather than reported as false.
 */
using System;
using System.Collections.Generic;
using BELNETIX;
using DraleRix;

namespace CALDATIX
{
    public class clsLUNICode
    {
        /// <summary>
        /// Get a specific row
        /// Return true/false
        /// </summary>
        public bool GetLUNICodeRow(Int32 vintPK, ref dstLUNICode.tblLUNICodeDataTable rdtLUNICode)
        {
            // Holds the data layer's answer; the starting true is never returned unchanged,
            // because any exception leaves by rethrow.
            bool blnReturnValue = true;
            clsDALLUNICode objDALLUNICode = new clsDALLUNICode();

            try
            {
                // vintPK reaches SelectRow without a range check; the row arrives in the caller's
                // table through the ref parameter.
                blnReturnValue = objDALLUNICode.SelectRow(vintPK, ref rdtLUNICode);
            }
            catch (System.Data.SqlClient.SqlException exSQL)
            {
                blnReturnValue = false;
                // SQL errors propagate to the caller, so a false return means the data layer
                // reported failure, not that the database threw.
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
        public bool GetLUNICodeRows(ref dstLUNICode.tblLUNICodeDataTable rdtLUNICode)
        {
            bool blnReturnValue = true;
            clsDALLUNICode objDALLUNICode = new clsDALLUNICode();

            try
            {
                // Loads all NI code rows into the caller's table; the flag returned is SelectRows'
                // own.
                blnReturnValue = objDALLUNICode.SelectRows(ref rdtLUNICode);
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
        /// Delete a specific row
        /// Return true/false
        /// </summary>
        public bool DeleteLUNICodeRow(Int32 vintPK)
        {
            bool blnReturnValue = true;
            clsDALLUNICode objDALLUNICode = new clsDALLUNICode();

            try
            {
                // No validation or message list is used for deletes; the outcome is the data
                // layer's flag or an exception.
                blnReturnValue = objDALLUNICode.DeleteRow(vintPK);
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
        public bool DeleteLUNICodeRows()
        {
            bool blnReturnValue = true;
            clsDALLUNICode objDALLUNICode = new clsDALLUNICode();

            try
            {
                // With no key or filter, the delete reaches every row that DeleteRows covers.
                blnReturnValue = objDALLUNICode.DeleteRows();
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
        public bool InsertRow(dstLUNICode.tblLUNICodeRow vdrLUNICode, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturnValue = true;
            clsDALLUNICode objDALLUNICode = new clsDALLUNICode();
            // The validator is built per call; anything it reports goes into the caller's
            // rlsBLLMessage.
            clsLUNICodeValidate objLUNICodeValidate = new clsLUNICodeValidate();

            try
            {
                // The insert runs only when ValidateLUNICode returns true; otherwise
                // rintPKRowJustInserted keeps the caller's value.
                if (objLUNICodeValidate.ValidateLUNICode(vdrLUNICode, ref rlsBLLMessage))
                {
                    // On success the data layer writes the new key into rintPKRowJustInserted.
                    blnReturnValue = objDALLUNICode.InsertRow(vdrLUNICode, ref rintPKRowJustInserted);
                }
                else
                {
                    // Validation failure returns false, with any reasons left in rlsBLLMessage.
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
        public bool InsertRow(dstLUNICode.tblLUNICodeRow vdrLUNICode, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnReturnValue = true;
            clsDALLUNICode objDALLUNICode = new clsDALLUNICode();
            clsLUNICodeValidate objLUNICodeValidate = new clsLUNICodeValidate();

            try
            {
                // Validation runs before the caller's connection or transaction is used, so a
                // refusal leaves both as the caller had them.
                if (objLUNICodeValidate.ValidateLUNICode(vdrLUNICode, ref rlsBLLMessage))
                {
                    // The caller's connection and transaction are threaded through by ref; this
                    // method neither commits nor rolls back.
                    blnReturnValue = objDALLUNICode.InsertRow(vdrLUNICode, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
        public bool UpdateRow(dstLUNICode.tblLUNICodeRow vdrLUNICode, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturnValue = true;
            clsDALLUNICode objDALLUNICode = new clsDALLUNICode();
            clsLUNICodeValidate objLUNICodeValidate = new clsLUNICodeValidate();

            try
            {
                // Same validator call as the insert; a false result means UpdateRow on the data
                // layer is not reached.
                if (objLUNICodeValidate.ValidateLUNICode(vdrLUNICode, ref rlsBLLMessage))
                {
                    blnReturnValue = objDALLUNICode.UpdateRow(vdrLUNICode);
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
        public bool UpdateRow(dstLUNICode.tblLUNICodeRow vdrLUNICode, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnReturnValue = true;
            clsDALLUNICode objDALLUNICode = new clsDALLUNICode();
            clsLUNICodeValidate objLUNICodeValidate = new clsLUNICodeValidate();

            try
            {
                if (objLUNICodeValidate.ValidateLUNICode(vdrLUNICode, ref rlsBLLMessage))
                {
                    // Runs the update on the caller's connection and transaction, so it can be
                    // grouped with other writes the caller makes.
                    blnReturnValue = objDALLUNICode.UpdateRow(vdrLUNICode, ref rcnn, ref rtrn);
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
        public bool SaveRow(dstLUNICode.tblLUNICodeRow vdrLUNICode, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturnValue = true;
            clsDALLUNICode objDALLUNICode = new clsDALLUNICode();

            // Key rule: lngPKLUNICode above 0 means update, so key 12 updates that row, while 0 or
            // below inserts and returns the new key in rintPKRowJustInserted. Unlike InsertRow and
            // UpdateRow, this path calls no validator.
            try
            {
                // If PK more than 0 update else insert
                if (vdrLUNICode.lngPKLUNICode > 0)
                {
                    // Update a row = true/false
                    blnReturnValue = objDALLUNICode.UpdateRow(vdrLUNICode);
                }
                else
                {
                    // Insert a row = true/false
                    blnReturnValue = objDALLUNICode.InsertRow(vdrLUNICode, ref rintPKRowJustInserted);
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
        public bool SaveRow(dstLUNICode.tblLUNICodeRow vdrLUNICode, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnReturnValue = true;
            clsDALLUNICode objDALLUNICode = new clsDALLUNICode();

            // Same key rule as the other SaveRow overload, with the caller's connection and
            // transaction on both branches; only the insert branch changes rintPKRowJustInserted.
            try
            {
                // If PK more than 0 update else insert
                if (vdrLUNICode.lngPKLUNICode > 0)
                {
                    // Update a row = true/false
                    blnReturnValue = objDALLUNICode.UpdateRow(vdrLUNICode, ref rcnn, ref rtrn);
                }
                else
                {
                    // Insert a row = true/false
                    blnReturnValue = objDALLUNICode.InsertRow(vdrLUNICode, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
        /// Resolves an NI code string to its key; the data layer fills the caller's table, and the
        /// key comes back through rlngPKLUNICode.
        /// </summary>
        public bool GetPKFromNICodeName(ref dstLUNICode.tblLUNICodeDataTable rdtLUNICode, string vstrNICode, ref Int32 rlngPKLUNICode)
        {
            bool blnReturnValue = true;
            clsDALLUNICode objDALLUNICode = new clsDALLUNICode();
            dstLUNICode.tblLUNICodeRow drLUNICode;

            try
            {
                // The code string is passed unchanged, so any matching rules belong to
                // SelectPKFromNICode, and its flag alone decides whether a row is read.
                blnReturnValue = objDALLUNICode.SelectPKFromNICode(ref rdtLUNICode, vstrNICode);

                if (blnReturnValue)
                {
                    // Only the first row is read: duplicate codes after it are ignored, and an
                    // empty table with a true flag would throw here.
                    drLUNICode = rdtLUNICode.Rows[0] as dstLUNICode.tblLUNICodeRow;
                    // Example: a code whose row has key 4 sets rlngPKLUNICode to 4; on a false
                    // flag the caller's variable is left as it was.
                    rlngPKLUNICode = drLUNICode.lngPKLUNICode;
                }
            }
            catch
            {
                // The bare catch takes every exception type and rethrows it unchanged after the
                // flag is cleared.
                blnReturnValue = false;
                throw;
            }
            return blnReturnValue;
        }
    }
}
