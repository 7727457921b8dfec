/*
 * Business-layer access to bank lookup rows through clsDALLUBank, with a fresh data-access object
 * built inside each method and no shared state. GetPKFromBankName turns a bank name into its key
 * by having the data layer fill a caller-supplied table and then reading the first row. The get
 * and delete methods forward directly. InsertRow and UpdateRow run
 * clsLUBankValidate.ValidateLUBank first and stop with false when it fails, while SaveRow picks
 * insert or update by key without that check. Transaction overloads thread the caller's connection
 * and transaction through, and every method rethrows errors instead of returning false for them.
 */
using System;
using System.Collections.Generic;
using BELNETIX;
using DraleRix;

namespace CALDATIX
{
    public class clsLUBank
    {

        /// <summary>
        /// Looks up a bank by name and returns its key through rlngPKLUBank; the caller supplies
        /// the table that the data layer fills.
        /// </summary>
        public bool GetPKFromBankName(ref dstLUBank.tblLUBankDataTable rdtLUBank, string vstrBankName,  ref Int32 rlngPKLUBank)
        {
            bool blnReturnValue = true;
            // A new data-access object per call; the class keeps no state between lookups.
            clsDALLUBank objDALLUBank = new clsDALLUBank();
            dstLUBank.tblLUBankRow drLUBank;

            try
            {
                // The name is passed unchanged, so any matching rules live in
                // SelectPKFromBankName, and its flag alone decides whether a row is read.
                blnReturnValue = objDALLUBank.SelectPKFromBankName(ref rdtLUBank, vstrBankName);

                if (blnReturnValue)
                {
                    // Only the first row is used: if several banks share the name, the later ones
                    // are ignored, and an empty table with a true flag would throw here.
                    drLUBank = rdtLUBank.Rows[0] as dstLUBank.tblLUBankRow;
                    // Example: a name whose row has key 7 sets rlngPKLUBank to 7; on a false flag
                    // the variable keeps the caller's prior value.
                    rlngPKLUBank = drLUBank.lngPKLUBank;
                }
            }
            catch
            {
                // The bare catch covers every exception type and rethrows it unchanged after the
                // flag is cleared.
                blnReturnValue = false;
                throw;
            }
            return blnReturnValue;
        }

        /// <summary>
        /// Get a specific row
        /// Return true/false
        /// </summary>
        public bool GetLUBankRow(Int32 vintPK, ref dstLUBank.tblLUBankDataTable rdtLUBank)
        {
            bool blnReturnValue = true;
            clsDALLUBank objDALLUBank = new clsDALLUBank();

            try
            {
                // Fetches one row by key into the caller's table; vintPK is not checked before the
                // call.
                blnReturnValue = objDALLUBank.SelectRow(vintPK, ref rdtLUBank);
            }
            catch (System.Data.SqlClient.SqlException exSQL)
            {
                blnReturnValue = false;
                // Errors propagate instead of becoming false, so callers must handle exceptions as
                // well as a false result.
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
        public bool GetLUBankRows(ref dstLUBank.tblLUBankDataTable rdtLUBank)
        {
            bool blnReturnValue = true;
            clsDALLUBank objDALLUBank = new clsDALLUBank();

            try
            {
                // Loads every bank row into the caller's table; the result flag is the one
                // SelectRows returns.
                blnReturnValue = objDALLUBank.SelectRows(ref rdtLUBank);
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
        public bool DeleteLUBankRow(Int32 vintPK)
        {
            bool blnReturnValue = true;
            clsDALLUBank objDALLUBank = new clsDALLUBank();

            try
            {
                // Deletes use no validation or messages; failure shows only as false or as an
                // exception.
                blnReturnValue = objDALLUBank.DeleteRow(vintPK);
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
        public bool DeleteLUBankRows()
        {
            bool blnReturnValue = true;
            clsDALLUBank objDALLUBank = new clsDALLUBank();

            try
            {
                // Deletes without any key, so it affects every row that DeleteRows covers.
                blnReturnValue = objDALLUBank.DeleteRows();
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
        public bool InsertRow(dstLUBank.tblLUBankRow vdrLUBank, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturnValue = true;
            clsDALLUBank objDALLUBank = new clsDALLUBank();
            clsLUBankValidate objLUBankValidate = new clsLUBankValidate();

            try
            {
                // ValidateLUBank must return true for the insert to run; otherwise nothing is
                // written to rintPKRowJustInserted.
                if (objLUBankValidate.ValidateLUBank(vdrLUBank, ref rlsBLLMessage))
                {
                    blnReturnValue = objDALLUBank.InsertRow(vdrLUBank, ref rintPKRowJustInserted);
                }
                else
                {
                    // The reasons for the refusal are left in rlsBLLMessage.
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
        public bool InsertRow(dstLUBank.tblLUBankRow vdrLUBank, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnReturnValue = true;
            clsDALLUBank objDALLUBank = new clsDALLUBank();
            clsLUBankValidate objLUBankValidate = new clsLUBankValidate();

            try
            {
                // The validation gate runs before the caller's connection is touched, so a failure
                // leaves the transaction as the caller left it.
                if (objLUBankValidate.ValidateLUBank(vdrLUBank, ref rlsBLLMessage))
                {
                    // The connection and transaction pass through by ref; committing or rolling
                    // back stays with the caller.
                    blnReturnValue = objDALLUBank.InsertRow(vdrLUBank, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
        public bool UpdateRow(dstLUBank.tblLUBankRow vdrLUBank, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturnValue = true;
            clsDALLUBank objDALLUBank = new clsDALLUBank();
            clsLUBankValidate objLUBankValidate = new clsLUBankValidate();

            try
            {
                // Update shares the insert's validation call; a false result skips the data layer.
                if (objLUBankValidate.ValidateLUBank(vdrLUBank, ref rlsBLLMessage))
                {
                    blnReturnValue = objDALLUBank.UpdateRow(vdrLUBank);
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
        public bool UpdateRow(dstLUBank.tblLUBankRow vdrLUBank, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnReturnValue = true;
            clsDALLUBank objDALLUBank = new clsDALLUBank();
            clsLUBankValidate objLUBankValidate = new clsLUBankValidate();

            try
            {
                if (objLUBankValidate.ValidateLUBank(vdrLUBank, ref rlsBLLMessage))
                {
                    // Uses the caller's transaction, so this update can be grouped with other
                    // writes the caller makes on the same connection.
                    blnReturnValue = objDALLUBank.UpdateRow(vdrLUBank, ref rcnn, ref rtrn);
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
        public bool SaveRow(dstLUBank.tblLUBankRow vdrLUBank, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturnValue = true;
            clsDALLUBank objDALLUBank = new clsDALLUBank();

            // Key rule: lngPKLUBank above 0 means update, so a row with key 3 is updated, while a
            // key of 0 or below is inserted and its new key returned. Unlike InsertRow and
            // UpdateRow, no validation runs first.
            try
            {
                // If PK more than 0 update else insert
                if (vdrLUBank.lngPKLUBank > 0)
                {
                    // Update a row = true/false
                    blnReturnValue = objDALLUBank.UpdateRow(vdrLUBank);
                }
                else
                {
                    // Insert a row = true/false
                    blnReturnValue = objDALLUBank.InsertRow(vdrLUBank, ref rintPKRowJustInserted);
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
                // An exception leaves by rethrow, so false from SaveRow means the data layer
                // itself reported failure.
                throw ex;
            }
            return blnReturnValue;
        }

        /// <summary>
        /// Save a row with transaction (insert/update)
        /// Return true/false
        /// </summary>
        public bool SaveRow(dstLUBank.tblLUBankRow vdrLUBank, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnReturnValue = true;
            clsDALLUBank objDALLUBank = new clsDALLUBank();

            // Same key rule with the caller's connection and transaction on both branches;
            // rintPKRowJustInserted changes only on the insert branch.
            try
            {
                // If PK more than 0 update else insert
                if (vdrLUBank.lngPKLUBank > 0)
                {
                    // Update a row = true/false
                    blnReturnValue = objDALLUBank.UpdateRow(vdrLUBank, ref rcnn, ref rtrn);
                }
                else
                {
                    // Insert a row = true/false
                    blnReturnValue = objDALLUBank.InsertRow(vdrLUBank, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
