using System;
using System.Collections.Generic;
using System.Data; 
using System.Data.SqlClient;

namespace CALDATIX
{
    #region Business Layer
    /// <summary>
    /// Business-layer wrapper for tblSection and the vwSectionKeyFields view. Reads and deletes
    /// pass straight through. Insert and update run clsSectionValidate first. SaveRow chooses
    /// insert or update without validating.
    /// </summary>
    public class clsSection
    {
        /// <summary>
        /// Gets a multiple rows for key fields from the vwSectionKeyFields view. Sort order should be appended to
        /// this doc comment. Additional overloads may exist.
        /// </summary>
        /// <param name="rdtSection">Typed DataTable. Requires an empty typed vwSectionKeyFields DataTable be created and passed in.</param>
        /// <returns>bool</returns>
        public bool GetSectionRowsForKeyFields(ref BELNETIX.dstxSectionKeyFields.vwSectionKeyFieldsDataTable rdtSection)
        {
            bool blnRetValue = true;

            // Instantiate Data Access Layer object (DAL).
            BELNETIX.clsDALSection clsDALSection = new BELNETIX.clsDALSection();

            try
            {
                blnRetValue = clsDALSection.SelectRowsForKeyFields(ref rdtSection);
            }
            catch (SqlException)
            {
                blnRetValue = false;
                // A bare rethrow, which keeps the original stack trace for the caller.
                throw;
            }
            catch (Exception)
            {
                blnRetValue = false;
                throw;
            }

            return blnRetValue;
        }

        /// <summary>
        /// Gets a single row from the tblSection table.
        /// </summary>
        /// <param name="vintPK">Row key. The PK of the tblSection table.</param>
        /// <param name="rdtSection">Typed DataTable. Requires an empty typed dtSection DataTable be created and passed in.</param>
        /// <returns>
        public bool GetSectionRow(Int32 vintPK,
            ref BELNETIX.dstSection.tblSectionDataTable rdtSection)
        {
            bool blnRetValue = true;

            // Instantiate Data Access Layer object (DAL).
            BELNETIX.clsDALSection clsDALSection = new BELNETIX.clsDALSection();
            try
            {
                // The key is passed unchecked.
                blnRetValue = clsDALSection.SelectRow(vintPK,
                    ref rdtSection);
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
        /// Gets a multiple rows from the tblSection table. Sort order should be appended to
        /// this doc comment. Additional overloads may exist.
        /// </summary>
        /// <param name="rdtSection">Typed DataTable. Requires an empty typed dtSection DataTable be created and passed in.</param>
        /// <returns>bool</returns>
        public bool GetSectionRows(
            ref BELNETIX.dstSection.tblSectionDataTable rdtSection)
        {
            bool blnRetValue = true;

            // Instantiate Data Access Layer object (DAL).
            BELNETIX.clsDALSection clsDALSection = new BELNETIX.clsDALSection();

            try
            {
                blnRetValue = clsDALSection.SelectRows(ref rdtSection);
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
        /// Deletes a single row from the tblSection table.
        /// </summary>
        /// <param name="vintPK">Row key. The PK of the tblSection table.</param>
        /// <returns>bool</returns>
        public bool DeleteSectionRow(Int32 vintPK)
        {
            bool blnRetValue = true;

            // Instantiate Data Access Layer object (DAL).
            BELNETIX.clsDALSection clsDALSection = new BELNETIX.clsDALSection();
            try
            {
                blnRetValue = clsDALSection.DeleteRow(vintPK);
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
        /// Deletes multiple rows from the tblSection table. 
        /// Additional overloads may exist.
        /// </summary>
        /// <returns>bool</returns>
        public bool DeleteSectionRows()
        {
            bool blnRetValue = true;

            // Instantiate Data Access Layer object (DAL).
            BELNETIX.clsDALSection clsDALSection = new BELNETIX.clsDALSection();
            try
            {
                blnRetValue = clsDALSection.DeleteRows();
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
        /// Inserts a row into the tblSection. Overload which automatically 
        /// creates a database connection and transaction.
        /// </summary>
        /// <param name="vdrSection">Single row of a typed DataTable.</param>
        /// <param name="rintPKRowJustInserted">Out. The PK for the row just inserted.</param>
        /// <returns>bool</returns>
        public bool InsertRow(BELNETIX.dstSection.tblSectionRow vdrSection,
            ref int rintPKRowJustInserted,
            ref System.Collections.Generic.List<CALDATIX.clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetValue = true;

            // Instantiate Data Access Layer object (DAL).
            BELNETIX.clsDALSection clsDALSection = new BELNETIX.clsDALSection();

            // Instantiate Validation object.
            clsSectionValidate clsSectionValidate = new clsSectionValidate();
            try
            {
                // Messages already in the caller's list can affect the validator's result.
                if (clsSectionValidate.ValidateSection(vdrSection, ref rlsBLLMessage))
                {
                    // The new key is written back only on this path.
                    blnRetValue = clsDALSection.InsertRow(vdrSection,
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
        /// Inserts a row into the tblSection. Overload which uses the connection and 
        /// transaction object passed in rather than automatically creating them.
        /// </summary>
        /// <param name="vdrSection">Single row of a typed DataTable.</param>
        /// <param name="rintPKRowJustInserted">Out. The PK for the row just inserted.</param>
        /// <param name="rcnn">IN/OUT. An open database connection.</param>
        /// <param name="rtrn">IN/OUT. An instantiated transaction.</param>
        /// <returns>bool</returns>
        public bool InsertRow(BELNETIX.dstSection.tblSectionRow vdrSection,
            ref int rintPKRowJustInserted,
            ref System.Collections.Generic.List<CALDATIX.clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {
            bool blnRetValue = true;

            // Instantiate Data Access Layer object (DAL).
            BELNETIX.clsDALSection clsDALSection = new BELNETIX.clsDALSection();
            // Instantiate Validation object.
            clsSectionValidate clsSectionValidate = new clsSectionValidate();
            try
            {
                // When validation fails, nothing is sent on the caller's transaction.
                if (clsSectionValidate.ValidateSection(vdrSection, ref rlsBLLMessage))
                {
                    blnRetValue = clsDALSection.InsertRow(vdrSection,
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
        /// Updates a row in the tblSection. Overload which automatically 
        /// creates a database connection and transaction.
        /// </summary>
        /// <param name="vdrSection">Single row of a typed DataTable.</param>
        /// <returns>bool</returns>
        public bool UpdateRow(BELNETIX.dstSection.tblSectionRow vdrSection,
            ref System.Collections.Generic.List<CALDATIX.clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetValue = true;

            // Instantiate Data Access Layer object (DAL).
            BELNETIX.clsDALSection clsDALSection = new BELNETIX.clsDALSection();
            // Instantiate Validate object.
            clsSectionValidate clsSectionValidate = new clsSectionValidate();
            try
            {
                // Uses the same validator as insert.
                if (clsSectionValidate.ValidateSection(vdrSection, ref rlsBLLMessage))
                {
                    blnRetValue = clsDALSection.UpdateRow(vdrSection);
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
        /// Updates a row in the tblSection. Overload which uses the connection and 
        /// transaction object passed in rather than automatically creating them.
        /// </summary>
        /// <param name="vdrSection">Single row of a typed DataTable.</param>
        /// <param name="rcnn">IN/OUT. An open database connection.</param>
        /// <param name="rtrn">IN/OUT. An instantiated transaction.</param>
        /// <returns>bool</returns>
        public bool UpdateRow(BELNETIX.dstSection.tblSectionRow vdrSection,
            ref System.Collections.Generic.List<CALDATIX.clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {
            bool blnRetValue = true;

            // Instantiate Data Access Layer object (DAL).
            BELNETIX.clsDALSection clsDALSection = new BELNETIX.clsDALSection();

            // Instantiate Validate object.
            clsSectionValidate clsSectionValidate = new clsSectionValidate();

            try
            {
                if (clsSectionValidate.ValidateSection(vdrSection, ref rlsBLLMessage))
                {

                    // Both references are passed by ref and may come back changed.
                    blnRetValue = clsDALSection.UpdateRow(vdrSection,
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
        /// <param name="vdrSection">Single row of a typed DataTable.</param>
        /// <returns>bool</returns>
        public bool SaveRow(BELNETIX.dstSection.tblSectionRow vdrSection,
            ref int rintPKRowJustInserted,
            ref System.Collections.Generic.List<CALDATIX.clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetValue = true;

            // Instantiate Data Access Layer object (DAL).
            BELNETIX.clsDALSection clsDALSection = new BELNETIX.clsDALSection();
            try
            {
                // A key above zero updates. Zero or a negative key inserts. For example, 0 inserts
                // and 5 updates row 5.
                if (vdrSection.lngPKSection > 0)
                {
                    blnRetValue = clsDALSection.UpdateRow(vdrSection);
                }
                else
                {
                    // Only this path sets rintPKRowJustInserted.
                    blnRetValue = clsDALSection.InsertRow(vdrSection,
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
        /// <param name="vdrSection">Single row of a typed DataTable.</param>
        /// <param name="rcnn">IN/OUT. An open database connection.</param>
        /// <param name="rtrn">IN/OUT. An instantiated transaction.</param>
        /// <returns>bool</returns>
        public bool SaveRow(BELNETIX.dstSection.tblSectionRow vdrSection,
            ref int rintPKRowJustInserted,
            ref System.Collections.Generic.List<CALDATIX.clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {
            bool blnRetValue = true;

            // Instantiate Data Access Layer object (DAL).
            BELNETIX.clsDALSection clsDALSection = new BELNETIX.clsDALSection();
            try
            {
                // A key above zero updates, and anything else inserts, within the caller's
                // transaction.
                if (vdrSection.lngPKSection > 0)
                {
                    blnRetValue = clsDALSection.UpdateRow(vdrSection,
                        ref rcnn,
                        ref rtrn);
                }
                else
                {
                    blnRetValue = clsDALSection.InsertRow(vdrSection,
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
    }
    #endregion
}
