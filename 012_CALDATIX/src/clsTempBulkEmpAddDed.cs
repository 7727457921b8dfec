using System;
using System.Data.SqlClient;
using System.Data; 

namespace CALDATIX
{
    #region Business Layer
    /// <summary>
    /// Business-layer wrapper for tblTempBulkEmpAddDed. Each method creates its own data-layer
    /// object and passes the call through. Insert and update run the validator first. Any exception
    /// from the data layer propagates to the caller.
    /// </summary>
    public class clsTempBulkEmpAddDed
    {
        /// <summary>
        /// Gets a single row from the tblTempBulkEmpAddDed table.
        /// </summary>
        /// <param name="vintPK">Row key. The PK of the tblTempBulkEmpAddDed table.</param>
        /// <param name="rdtTempBulkEmpAddDed">Typed DataTable. Requires an empty typed dtTempBulkEmpAddDed DataTable be created and passed in.</param>
        /// <returns>
        public bool GetTempBulkEmpAddDedRow(Int32 vintPK,
            ref BELNETIX.dstTempBulkEmpAddDed.tblTempBulkEmpAddDedDataTable rdtTempBulkEmpAddDed)
        {
            bool blnRetValue = true;

            // Instantiate Data Access Layer object (DAL).
            BELNETIX.clsDALTempBulkEmpAddDed clsDALTempBulkEmpAddDed = new BELNETIX.clsDALTempBulkEmpAddDed();
            // No validation here. A read goes straight to the data layer, and any exception
            // reaches the caller unchanged in type.
            try
            {
                // The key is passed as given. This method makes no check that it is positive.
                blnRetValue = clsDALTempBulkEmpAddDed.SelectRow(vintPK,
                    ref rdtTempBulkEmpAddDed);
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
        /// Gets a multiple rows from the tblTempBulkEmpAddDed table. Sort order should be appended to
        /// this doc comment. Additional overloads may exist.
        /// </summary>
        /// <param name="rdtTempBulkEmpAddDed">Typed DataTable. Requires an empty typed dtTempBulkEmpAddDed DataTable be created and passed in.</param>
        /// <returns>bool</returns>
        public bool GetTempBulkEmpAddDedRows(
            ref BELNETIX.dstTempBulkEmpAddDed.tblTempBulkEmpAddDedDataTable rdtTempBulkEmpAddDed)
        {
            bool blnRetValue = true;

            // Instantiate Data Access Layer object (DAL).
            BELNETIX.clsDALTempBulkEmpAddDed clsDALTempBulkEmpAddDed = new BELNETIX.clsDALTempBulkEmpAddDed();

            try
            {
                // The table reference is passed on, so the data layer may replace the instance the
                // caller holds.
                blnRetValue = clsDALTempBulkEmpAddDed.SelectRows(ref rdtTempBulkEmpAddDed);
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
        /// Deletes a single row from the tblTempBulkEmpAddDed table.
        /// </summary>
        /// <param name="vintPK">Row key. The PK of the tblTempBulkEmpAddDed table.</param>
        /// <returns>bool</returns>
        public bool DeleteTempBulkEmpAddDedRow(Int32 vintPK)
        {
            bool blnRetValue = true;

            // Instantiate Data Access Layer object (DAL).
            BELNETIX.clsDALTempBulkEmpAddDed clsDALTempBulkEmpAddDed = new BELNETIX.clsDALTempBulkEmpAddDed();
            try
            {
                // The key goes to the data layer as given. A zero or negative key is not rejected
                // here.
                blnRetValue = clsDALTempBulkEmpAddDed.DeleteRow(vintPK);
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
        /// Deletes multiple rows from the tblTempBulkEmpAddDed table. 
        /// Additional overloads may exist.
        /// </summary>
        /// <returns>bool</returns>
        public bool DeleteTempBulkEmpAddDedRows()
        {
            bool blnRetValue = true;

            // Instantiate Data Access Layer object (DAL).
            BELNETIX.clsDALTempBulkEmpAddDed clsDALTempBulkEmpAddDed = new BELNETIX.clsDALTempBulkEmpAddDed();
            try
            {
                // Nothing is validated or confirmed before the call. Whatever rows the data layer
                // deletes are gone when it returns.
                blnRetValue = clsDALTempBulkEmpAddDed.DeleteRows();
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
        /// Inserts a row into the tblTempBulkEmpAddDed. Overload which automatically 
        /// creates a database connection and transaction.
        /// </summary>
        /// <param name="vdrTempBulkEmpAddDed">Single row of a typed DataTable.</param>
        /// <param name="rintPKRowJustInserted">Out. The PK for the row just inserted.</param>
        /// <returns>bool</returns>
        public bool InsertRow(BELNETIX.dstTempBulkEmpAddDed.tblTempBulkEmpAddDedRow vdrTempBulkEmpAddDed,
            ref int rintPKRowJustInserted,
            ref System.Collections.Generic.List<CALDATIX.clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetValue = true;

            // Instantiate Data Access Layer object (DAL).
            BELNETIX.clsDALTempBulkEmpAddDed clsDALTempBulkEmpAddDed = new BELNETIX.clsDALTempBulkEmpAddDed();

            // Instantiate Validation object.
            clsTempBulkEmpAddDedValidate clsTempBulkEmpAddDedValidate = new clsTempBulkEmpAddDedValidate();
            try
            {
                // The validator receives the caller's message list by reference. Messages already
                // in that list before the call can affect its result.
                if (clsTempBulkEmpAddDedValidate.ValidateTempBulkEmpAddDed(vdrTempBulkEmpAddDed, ref rlsBLLMessage))
                {
                    // The new key is written to rintPKRowJustInserted only on this path. On a
                    // validation failure, the caller's value is left as it was.
                    blnRetValue = clsDALTempBulkEmpAddDed.InsertRow(vdrTempBulkEmpAddDed,
                        ref rintPKRowJustInserted);
                }
                else
                {
                    // A validation failure is reported only through false and the message list. No
                    // exception is thrown for it.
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
        /// Inserts a row into the tblTempBulkEmpAddDed. Overload which uses the connection and 
        /// transaction object passed in rather than automatically creating them.
        /// </summary>
        /// <param name="vdrTempBulkEmpAddDed">Single row of a typed DataTable.</param>
        /// <param name="rintPKRowJustInserted">Out. The PK for the row just inserted.</param>
        /// <param name="rcnn">IN/OUT. An open database connection.</param>
        /// <param name="rtrn">IN/OUT. An instantiated transaction.</param>
        /// <returns>bool</returns>
        public bool InsertRow(BELNETIX.dstTempBulkEmpAddDed.tblTempBulkEmpAddDedRow vdrTempBulkEmpAddDed,
            ref int rintPKRowJustInserted,
            ref System.Collections.Generic.List<CALDATIX.clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {
            bool blnRetValue = true;

            // Instantiate Data Access Layer object (DAL).
            BELNETIX.clsDALTempBulkEmpAddDed clsDALTempBulkEmpAddDed = new BELNETIX.clsDALTempBulkEmpAddDed();
            // Instantiate Validation object.
            clsTempBulkEmpAddDedValidate clsTempBulkEmpAddDedValidate = new clsTempBulkEmpAddDedValidate();
            try
            {
                if (clsTempBulkEmpAddDedValidate.ValidateTempBulkEmpAddDed(vdrTempBulkEmpAddDed, ref rlsBLLMessage))
                {
                    // Both are passed by ref, so the caller sees any change the data layer makes
                    // to either reference.
                    blnRetValue = clsDALTempBulkEmpAddDed.InsertRow(vdrTempBulkEmpAddDed,
                        ref rintPKRowJustInserted,
                        ref rcnn,
                        ref rtrn);
                }
                else
                {
                    // When validation fails, nothing is sent on the caller's transaction. The
                    // caller decides whether to continue it.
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
        /// Updates a row in the tblTempBulkEmpAddDed. Overload which automatically 
        /// creates a database connection and transaction.
        /// </summary>
        /// <param name="vdrTempBulkEmpAddDed">Single row of a typed DataTable.</param>
        /// <returns>bool</returns>
        public bool UpdateRow(BELNETIX.dstTempBulkEmpAddDed.tblTempBulkEmpAddDedRow vdrTempBulkEmpAddDed,
            ref System.Collections.Generic.List<CALDATIX.clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetValue = true;

            // Instantiate Data Access Layer object (DAL).
            BELNETIX.clsDALTempBulkEmpAddDed clsDALTempBulkEmpAddDed = new BELNETIX.clsDALTempBulkEmpAddDed();
            // Instantiate Validate object.
            clsTempBulkEmpAddDedValidate clsTempBulkEmpAddDedValidate = new clsTempBulkEmpAddDedValidate();
            try
            {
                // The same validator as insert runs here. Any rule it enforces applies equally to
                // inserts and updates.
                if (clsTempBulkEmpAddDedValidate.ValidateTempBulkEmpAddDed(vdrTempBulkEmpAddDed, ref rlsBLLMessage))
                {
                    blnRetValue = clsDALTempBulkEmpAddDed.UpdateRow(vdrTempBulkEmpAddDed);
                }
                else
                {
                    // Validation failed, so the data layer is skipped and the row is left
                    // unchanged in the database.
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
        /// Updates a row in the tblTempBulkEmpAddDed. Overload which uses the connection and 
        /// transaction object passed in rather than automatically creating them.
        /// </summary>
        /// <param name="vdrTempBulkEmpAddDed">Single row of a typed DataTable.</param>
        /// <param name="rcnn">IN/OUT. An open database connection.</param>
        /// <param name="rtrn">IN/OUT. An instantiated transaction.</param>
        /// <returns>bool</returns>
        public bool UpdateRow(BELNETIX.dstTempBulkEmpAddDed.tblTempBulkEmpAddDedRow vdrTempBulkEmpAddDed,
            ref System.Collections.Generic.List<CALDATIX.clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {
            bool blnRetValue = true;

            // Instantiate Data Access Layer object (DAL).
            BELNETIX.clsDALTempBulkEmpAddDed clsDALTempBulkEmpAddDed = new BELNETIX.clsDALTempBulkEmpAddDed();

            // Instantiate Validate object.
            clsTempBulkEmpAddDedValidate clsTempBulkEmpAddDedValidate = new clsTempBulkEmpAddDedValidate();

            try
            {
                if (clsTempBulkEmpAddDedValidate.ValidateTempBulkEmpAddDed(vdrTempBulkEmpAddDed, ref rlsBLLMessage))
                {

                    // The references are passed on by ref, so they may come back changed.
                    blnRetValue = clsDALTempBulkEmpAddDed.UpdateRow(vdrTempBulkEmpAddDed,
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
        /// <param name="vdrTempBulkEmpAddDed">Single row of a typed DataTable.</param>
        /// <returns>bool</returns>
        public bool SaveRow(BELNETIX.dstTempBulkEmpAddDed.tblTempBulkEmpAddDedRow vdrTempBulkEmpAddDed,
            ref int rintPKRowJustInserted,
            ref System.Collections.Generic.List<CALDATIX.clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetValue = true;

            // Instantiate Data Access Layer object (DAL).
            BELNETIX.clsDALTempBulkEmpAddDed clsDALTempBulkEmpAddDed = new BELNETIX.clsDALTempBulkEmpAddDed();
            try
            {
                // A key above zero means an existing row, so it is updated. Zero or a negative key
                // means a new row, so it is inserted. For example, a key of 0 inserts and a key of
                // 17 updates row 17.
                if (vdrTempBulkEmpAddDed.lngPKTempBulkEmpAddDed > 0)
                {
                    blnRetValue = UpdateRow(vdrTempBulkEmpAddDed, ref rlsBLLMessage);
                }
                else
                {
                    // rintPKRowJustInserted is set only on the insert path. After an update it
                    // keeps the caller's value.
                    blnRetValue = InsertRow(vdrTempBulkEmpAddDed,
                        ref rintPKRowJustInserted, ref rlsBLLMessage);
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
        /// <param name="vdrTempBulkEmpAddDed">Single row of a typed DataTable.</param>
        /// <param name="rcnn">IN/OUT. An open database connection.</param>
        /// <param name="rtrn">IN/OUT. An instantiated transaction.</param>
        /// <returns>bool</returns>
        public bool SaveRow(BELNETIX.dstTempBulkEmpAddDed.tblTempBulkEmpAddDedRow vdrTempBulkEmpAddDed,
            ref int rintPKRowJustInserted,
            ref System.Collections.Generic.List<CALDATIX.clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {
            bool blnRetValue = true;

            // Instantiate Data Access Layer object (DAL).
            BELNETIX.clsDALTempBulkEmpAddDed clsDALTempBulkEmpAddDed = new BELNETIX.clsDALTempBulkEmpAddDed();
            try
            {
                // The same key rule applies: above zero updates, and anything else inserts.
                if (vdrTempBulkEmpAddDed.lngPKTempBulkEmpAddDed > 0)
                {
                    blnRetValue = UpdateRow(vdrTempBulkEmpAddDed,
                        ref rlsBLLMessage,
                        ref rcnn,
                        ref rtrn);
                }
                else
                {
                    blnRetValue = InsertRow(vdrTempBulkEmpAddDed,
                        ref rintPKRowJustInserted,
                        ref rlsBLLMessage,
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
    }
    #endregion
}
