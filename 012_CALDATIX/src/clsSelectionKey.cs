using System;
using System.Collections.Generic;
using System.Data; 
using System.Data.SqlClient;
using Enums = DraleRix.Payroll.Enums;
using DraleRix.Payroll;

namespace CALDATIX
{
    #region " Business Layer "
    /// <summary>
    /// Business-layer wrapper for tblSelectionKey. This table holds a user's chosen record IDs for
    /// one selection operation. CRUD calls pass through to the data layer, and PopulateSelectionKey
    /// rebuilds a user's selection from a comma list.
    /// </summary>
    public class clsSelectionKey
    {
        /// <summary>
        /// Gets a single row from the tblSelectionKey table.
        /// </summary>
        /// <param name="vintPK">Row key. The PK of the tblSelectionKey table.</param>
        /// <param name="rdtSelectionKey">Typed DataTable. Requires an empty typed dtSelectionKey DataTable be created and passed in.</param>
        /// <returns>
        public bool GetSelectionKeyRow(Int32 vintPK,
            ref BELNETIX.dstSelectionKey.tblSelectionKeyDataTable rdtSelectionKey)
        {
            bool blnRetValue = true;

            // Instantiate Data Access Layer object (DAL).
            BELNETIX.clsDALSelectionKey clsDALSelectionKey = new BELNETIX.clsDALSelectionKey();
            try
            {
                // The key is passed unchecked. The bool result comes from the data layer.
                blnRetValue = clsDALSelectionKey.SelectRow(vintPK,
                    ref rdtSelectionKey);
            }
            catch (SqlException SQLexc)
            {
                blnRetValue = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }

            return blnRetValue;
        }
        /// <summary>
        /// Gets a multiple rows from the tblSelectionKey table. Sort order should be appended to
        /// this doc comment. Additional overloads may exist.
        /// </summary>
        /// <param name="rdtSelectionKey">Typed DataTable. Requires an empty typed dtSelectionKey DataTable be created and passed in.</param>
        /// <returns>bool</returns>
        public bool GetSelectionKeyRows(
            ref BELNETIX.dstSelectionKey.tblSelectionKeyDataTable rdtSelectionKey)
        {
            bool blnRetValue = true;

            // Instantiate Data Access Layer object (DAL).
            BELNETIX.clsDALSelectionKey clsDALSelectionKey = new BELNETIX.clsDALSelectionKey();

            try
            {
                // Exceptions reach the caller. There is no validation on reads.
                blnRetValue = clsDALSelectionKey.SelectRows(ref rdtSelectionKey);
            }
            catch (SqlException SQLexc)
            {
                blnRetValue = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }

            return blnRetValue;
        }
        /// <summary>
        /// Deletes a single row from the tblSelectionKey table.
        /// </summary>
        /// <param name="vintPK">Row key. The PK of the tblSelectionKey table.</param>
        /// <returns>bool</returns>
        public bool DeleteSelectionKeyRow(Int32 vintPK)
        {
            bool blnRetValue = true;

            // Instantiate Data Access Layer object (DAL).
            BELNETIX.clsDALSelectionKey clsDALSelectionKey = new BELNETIX.clsDALSelectionKey();
            try
            {
                blnRetValue = clsDALSelectionKey.DeleteRow(vintPK);
            }
            catch (SqlException SQLexc)
            {
                blnRetValue = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }

            return blnRetValue;
        }
        /// <summary>
        /// Deletes multiple rows from the tblSelectionKey table. 
        /// Additional overloads may exist.
        /// </summary>
        /// <returns>bool</returns>
        public bool DeleteSelectionKeyRows()
        {
            bool blnRetValue = true;

            // Instantiate Data Access Layer object (DAL).
            BELNETIX.clsDALSelectionKey clsDALSelectionKey = new BELNETIX.clsDALSelectionKey();
            try
            {
                blnRetValue = clsDALSelectionKey.DeleteRows();
            }
            catch (SqlException SQLexc)
            {
                blnRetValue = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }

            return blnRetValue;
        }
        /// <summary>
        /// Inserts a row into the tblSelectionKey. Overload which automatically 
        /// creates a database connection and transaction.
        /// </summary>
        /// <param name="vdrSelectionKey">Single row of a typed DataTable.</param>
        /// <param name="rintPKRowJustInserted">Out. The PK for the row just inserted.</param>
        /// <returns>bool</returns>
        public bool InsertRow(BELNETIX.dstSelectionKey.tblSelectionKeyRow vdrSelectionKey,
            ref int rintPKRowJustInserted,
            ref System.Collections.Generic.List<CALDATIX.clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetValue = true;

            // Instantiate Data Access Layer object (DAL).
            BELNETIX.clsDALSelectionKey clsDALSelectionKey = new BELNETIX.clsDALSelectionKey();

            // Instantiate Validation object.
            clsSelectionKeyValidate clsSelectionKeyValidate = new clsSelectionKeyValidate();
            try
            {
                // Messages already in the caller's list before this call can affect the
                // validator's result.
                if (clsSelectionKeyValidate.ValidateSelectionKey(vdrSelectionKey, ref rlsBLLMessage))
                {
                    // The new key is written back only when validation passes.
                    blnRetValue = clsDALSelectionKey.InsertRow(vdrSelectionKey,
                        ref rintPKRowJustInserted);
                }
                else
                {
                    blnRetValue = false;
                }
            }
            catch (SqlException SQLexc)
            {
                blnRetValue = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }

            return blnRetValue;
        }
        /// <summary>
        /// Inserts a row into the tblSelectionKey. Overload which uses the connection and 
        /// transaction object passed in rather than automatically creating them.
        /// </summary>
        /// <param name="vdrSelectionKey">Single row of a typed DataTable.</param>
        /// <param name="rintPKRowJustInserted">Out. The PK for the row just inserted.</param>
        /// <param name="rcnn">IN/OUT. An open database connection.</param>
        /// <param name="rtrn">IN/OUT. An instantiated transaction.</param>
        /// <returns>bool</returns>
        public bool InsertRow(BELNETIX.dstSelectionKey.tblSelectionKeyRow vdrSelectionKey,
            ref int rintPKRowJustInserted,
            ref System.Collections.Generic.List<CALDATIX.clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {
            bool blnRetValue = true;

            // Instantiate Data Access Layer object (DAL).
            BELNETIX.clsDALSelectionKey clsDALSelectionKey = new BELNETIX.clsDALSelectionKey();
            // Instantiate Validation object.
            clsSelectionKeyValidate clsSelectionKeyValidate = new clsSelectionKeyValidate();
            try
            {
                // When validation fails, nothing is sent on the caller's transaction.
                if (clsSelectionKeyValidate.ValidateSelectionKey(vdrSelectionKey, ref rlsBLLMessage))
                {
                    blnRetValue = clsDALSelectionKey.InsertRow(vdrSelectionKey,
                        ref rintPKRowJustInserted,
                        ref rcnn,
                        ref rtrn);
                }
                else
                {
                    blnRetValue = false;
                }
            }
            catch (SqlException SQLexc)
            {
                blnRetValue = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }

            return blnRetValue;
        }
        /// <summary>
        /// Updates a row in the tblSelectionKey. Overload which automatically 
        /// creates a database connection and transaction.
        /// </summary>
        /// <param name="vdrSelectionKey">Single row of a typed DataTable.</param>
        /// <returns>bool</returns>
        public bool UpdateRow(BELNETIX.dstSelectionKey.tblSelectionKeyRow vdrSelectionKey,
            ref System.Collections.Generic.List<CALDATIX.clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetValue = true;

            // Instantiate Data Access Layer object (DAL).
            BELNETIX.clsDALSelectionKey clsDALSelectionKey = new BELNETIX.clsDALSelectionKey();
            // Instantiate Validate object.
            clsSelectionKeyValidate clsSelectionKeyValidate = new clsSelectionKeyValidate();
            try
            {
                // Uses the same validator as insert, so the same rules apply to both.
                if (clsSelectionKeyValidate.ValidateSelectionKey(vdrSelectionKey, ref rlsBLLMessage))
                {
                    blnRetValue = clsDALSelectionKey.UpdateRow(vdrSelectionKey);
                }
                else
                {
                    blnRetValue = false;
                }
            }
            catch (SqlException SQLexc)
            {
                blnRetValue = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }

            return blnRetValue;
        }
        /// <summary>
        /// Updates a row in the tblSelectionKey. Overload which uses the connection and 
        /// transaction object passed in rather than automatically creating them.
        /// </summary>
        /// <param name="vdrSelectionKey">Single row of a typed DataTable.</param>
        /// <param name="rcnn">IN/OUT. An open database connection.</param>
        /// <param name="rtrn">IN/OUT. An instantiated transaction.</param>
        /// <returns>bool</returns>
        public bool UpdateRow(BELNETIX.dstSelectionKey.tblSelectionKeyRow vdrSelectionKey,
            ref System.Collections.Generic.List<CALDATIX.clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {
            bool blnRetValue = true;

            // Instantiate Data Access Layer object (DAL).
            BELNETIX.clsDALSelectionKey clsDALSelectionKey = new BELNETIX.clsDALSelectionKey();

            // Instantiate Validate object.
            clsSelectionKeyValidate clsSelectionKeyValidate = new clsSelectionKeyValidate();
            try
            {
                if (clsSelectionKeyValidate.ValidateSelectionKey(vdrSelectionKey, ref rlsBLLMessage))
                {

                    // Both references are passed by ref and may come back changed.
                    blnRetValue = clsDALSelectionKey.UpdateRow(vdrSelectionKey,
                        ref rcnn,
                        ref rtrn);
                }
                else
                {
                    blnRetValue = false;
                }
            }
            catch (SqlException SQLexc)
            {
                blnRetValue = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }

            return blnRetValue;
        }
        /// <summary>
        /// Saves a row of data (determines whether to insert or update based on key value
        /// found in the row). Overload which does not use an existing transaction.
        /// </summary>
        /// <param name="vdrSelectionKey">Single row of a typed DataTable.</param>
        /// <returns>bool</returns>
        public bool SaveRow(BELNETIX.dstSelectionKey.tblSelectionKeyRow vdrSelectionKey,
            ref int rintPKRowJustInserted,
            ref System.Collections.Generic.List<CALDATIX.clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetValue = true;

            // Instantiate Data Access Layer object (DAL).
            BELNETIX.clsDALSelectionKey clsDALSelectionKey = new BELNETIX.clsDALSelectionKey();
            try
            {
                // A key above zero updates. Zero or a negative key inserts, which is the path
                // taken for rows built with NewRow.
                if (vdrSelectionKey.lngPKSelectionKey > 0)
                {
                    blnRetValue = clsDALSelectionKey.UpdateRow(vdrSelectionKey);
                }
                else
                {
                    // Only this path sets rintPKRowJustInserted.
                    blnRetValue = clsDALSelectionKey.InsertRow(vdrSelectionKey,
                        ref rintPKRowJustInserted);
                }
            }
            catch (SqlException SQLexc)
            {
                blnRetValue = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }

            return blnRetValue;
        }
        /// <summary>
        /// Saves a row of data (determines whether to insert or update based on key value
        /// found in the row). Overload which uses an existing connection and transaction.
        /// </summary>
        /// <param name="vdrSelectionKey">Single row of a typed DataTable.</param>
        /// <param name="rcnn">IN/OUT. An open database connection.</param>
        /// <param name="rtrn">IN/OUT. An instantiated transaction.</param>
        /// <returns>bool</returns>
        public bool SaveRow(BELNETIX.dstSelectionKey.tblSelectionKeyRow vdrSelectionKey,
            ref int rintPKRowJustInserted,
            ref System.Collections.Generic.List<CALDATIX.clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {
            bool blnRetValue = true;

            // Instantiate Data Access Layer object (DAL).
            BELNETIX.clsDALSelectionKey clsDALSelectionKey = new BELNETIX.clsDALSelectionKey();
            try
            {
                if (vdrSelectionKey.lngPKSelectionKey > 0)
                {
                    blnRetValue = clsDALSelectionKey.UpdateRow(vdrSelectionKey,
                        ref rcnn,
                        ref rtrn);
                }
                else
                {
                    blnRetValue = clsDALSelectionKey.InsertRow(vdrSelectionKey,
                        ref rintPKRowJustInserted,
                        ref rcnn,
                        ref rtrn);
                }
            }
            catch (SqlException SQLexc)
            {
                blnRetValue = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }

            return blnRetValue;
        }

        /// <summary>
        /// Fills the caller's table with the rows whose lngFKUser equals vintFK, according to the
        /// data-layer method name. The user ID is passed unchecked.
        /// </summary>
        public bool GetRowsByFKUser(int vintFK, ref BELNETIX.dstSelectionKey.tblSelectionKeyDataTable rdtSelectionKey)
        {
            bool blnRetValue = true;

            // Instantiate Data Access Layer object (DAL).
            BELNETIX.clsDALSelectionKey clsDALSelectionKey = new BELNETIX.clsDALSelectionKey();
            try
            {
                blnRetValue = clsDALSelectionKey.SelectByFKUser(vintFK, ref rdtSelectionKey);
            }
            catch (SqlException SQLexc)
            {
                blnRetValue = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }

            return blnRetValue;
        }

        /// <summary>
        /// Removes the given user's selection keys for every operation. Use
        /// DeleteRowsByFKUserAndOperation to keep the other operations' selections.
        /// </summary>
        public bool DeleteRowsByFKUser(int vintFK)
        {
            bool blnRetValue = true;

            // Instantiate Data Access Layer object (DAL).
            BELNETIX.clsDALSelectionKey clsDALSelectionKey = new BELNETIX.clsDALSelectionKey();
            try
            {
                blnRetValue = clsDALSelectionKey.DeleteByFKUser(vintFK);
            }
            catch (SqlException SQLexc)
            {
                blnRetValue = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }

            return blnRetValue;
        }

        /// <summary>
        /// Removes only the given user's keys for one operation. PopulateSelectionKey calls this
        /// before writing a new list.
        /// </summary>
        public bool DeleteRowsByFKUserAndOperation(int vintFK, Enums.SelectionOperation vintenmOperation)
        {
            bool blnRetValue = true;

            // Instantiate Data Access Layer object (DAL).
            BELNETIX.clsDALSelectionKey clsDALSelectionKey = new BELNETIX.clsDALSelectionKey();
            try
            {
                blnRetValue = clsDALSelectionKey.DeleteByFKUserAndOperation(vintFK, vintenmOperation);
            }
            catch (SqlException SQLexc)
            {
                blnRetValue = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }

            return blnRetValue;
        }

        /// <summary>
        /// Replaces a user's selection for one operation with the IDs in strKeyPKs, a
        /// comma-separated list. Returns false if any row's save reports false. Exceptions
        /// propagate.
        /// </summary>
        public bool PopulateSelectionKey(string strKeyPKs,
                                          int vintFKUser,
                                          Enums.SelectionOperation vintSelectionOperation,
                                          ref List<clsBLLMessage> rlsBLLError)
        {
            bool blnRetValue = true;

            // Instantiate Data Access Layer object (DAL).
            BELNETIX.clsDALSelectionKey clsDALSelectionKey = new BELNETIX.clsDALSelectionKey();
            // A separate instance carries out the delete and save calls below. It keeps no state
            // of its own.
            clsSelectionKey clsSelectionKey = new clsSelectionKey();
            BELNETIX.dstSelectionKey.tblSelectionKeyDataTable dtblSelectionKey = new BELNETIX.dstSelectionKey.tblSelectionKeyDataTable();
            // This row is replaced inside the loop before use, so the instance created here is
            // never saved.
            BELNETIX.dstSelectionKey.tblSelectionKeyRow drowSelectionKey = (BELNETIX.dstSelectionKey.tblSelectionKeyRow)dtblSelectionKey.NewRow();
            // Shared across iterations. After the loop it holds the key from the last insert.
            int intOutRowPK = 0;
            try
            {
                // The delete runs first, so the new list replaces the old one rather than adding
                // to it. Its bool result is not checked. If a later ID fails to parse, the old
                // selection is already gone and only the IDs before it have been saved.
                clsSelectionKey.DeleteRowsByFKUserAndOperation(vintFKUser, vintSelectionOperation);

                // RemoveEmptyEntries drops blank items. For example, "12,,34," gives two IDs, 12
                // and 34. An empty string gives no IDs, so the method clears the selection and
                // returns true.
                string[] strArrKeyPKsRows = strKeyPKs.Split(new[] { ',' }, 
                    StringSplitOptions.RemoveEmptyEntries);
                
                // Each ID is saved as it is reached. Nothing is batched or wrapped in a shared
                // transaction here, so earlier rows stay saved if a later one fails.
                foreach(string strArrSplit_Row in strArrKeyPKsRows)
                {
                    // A fresh row each time, because the same row object cannot be saved as two
                    // records. NewRow does not add the row to the table.
                    drowSelectionKey = (BELNETIX.dstSelectionKey.tblSelectionKeyRow)dtblSelectionKey.NewRow();
                    // Convert.ToInt32 accepts surrounding spaces, such as " 34". Text like "a"
                    // throws FormatException, and a value above 2147483647 throws
                    // OverflowException. Duplicate IDs are saved twice, since nothing removes
                    // repeats.
                    drowSelectionKey.lngID = Convert.ToInt32(strArrSplit_Row);
                    drowSelectionKey.lngFKUser = vintFKUser;
                    // The operation is stored as its integer enum value. Reads by operation must
                    // compare against the same cast.
                    drowSelectionKey.lngenmOperation = (int)vintSelectionOperation;

                    // A false result marks the whole call as failed but does not stop the loop, so
                    // the remaining IDs are still saved.
                    if (clsSelectionKey.SaveRow(drowSelectionKey,
                            ref intOutRowPK,
                            ref rlsBLLError) == false)
                    {
                        blnRetValue = false;
                    }
                }
            }
            catch (Exception exc)
            {
                // Every exception, including parse errors, goes to the caller. The rows saved
                // before the failure are kept.
                throw exc;
            }
            finally
            {
            }
            return blnRetValue;
        }     
    }
    #endregion
}
