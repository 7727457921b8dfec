using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using BELNETIX;

namespace CALDATIX
{
    /// <summary>
    /// Business-layer wrapper over clsDALTempQPortalUpdate. Insert and update check
    /// ValidateTempQPortalUpdate first, while get, delete and save go straight to the DAL.
    /// Overloads taking rcnn and rtrn only pass them on, so commit, rollback and closing belong to
    /// the caller.
    /// </summary>
    public class clsTempQPortalUpdate
    {
        /// <summary>
        /// Passes vintPK to the DAL SelectRow and returns its result. Rows are loaded into the
        /// table passed by reference.
        /// </summary>
        public Boolean GetTempQPortalUpdateRow(int vintPK, ref dstTempQPortalUpdate.tblTempQPortalUpdateDataTable rdtTempQPortalUpdate)
        {
            #region variable declarations
            Boolean booSuccessful = true;

            clsDALTempQPortalUpdate clsDALTempQPortalUpdate = new clsDALTempQPortalUpdate();

            /**********************************************
             * Job Name:        Get the TempQPortalUpdate row.
             * Job Description: This method will get back a collection of all the rows in 
             *                  the tblTempQPortalUpdate database table.
             * Documentation:   BLLDocumentation1516.doc
             *********************************************/

            #endregion

            try
            {
                booSuccessful = clsDALTempQPortalUpdate.SelectRow(vintPK, ref rdtTempQPortalUpdate);
            }
            catch (SqlException)
            {
                booSuccessful = false;
                // The bare throw keeps the original stack trace, so the failing DAL frame stays
                // visible to the caller.
                throw;
            }
            catch (Exception)
            {
                booSuccessful = false;
                throw;
            }

            return booSuccessful;
        }
        /// <summary>
        /// Returns the DAL SelectRows result, with rows loaded into rdtTempQPortalUpdate.
        /// </summary>
        public Boolean GetTempQPortalUpdateRows(ref dstTempQPortalUpdate.tblTempQPortalUpdateDataTable rdtTempQPortalUpdate)
        {
            #region variable declarations
            Boolean booSuccessful = true;

            clsDALTempQPortalUpdate clsDALTempQPortalUpdate = new clsDALTempQPortalUpdate();

            /**********************************************
             * Job Name:        Get the TempQPortalUpdate rows.
             * Job Description: This method will get back a collection of all the rows in 
             *                  the tblTempQPortalUpdate database table.
             * Documentation:   BLLDocumentation1516.doc
             *********************************************/

            #endregion

            try
            {
                booSuccessful = clsDALTempQPortalUpdate.SelectRows(ref rdtTempQPortalUpdate);
            }
            catch (SqlException)
            {
                booSuccessful = false;
                throw;
            }
            catch (Exception)
            {
                booSuccessful = false;
                throw;
            }

            return booSuccessful;
        }
        /// <summary>
        /// Deletes by key with no business-rule check and outside any caller transaction.
        /// </summary>
        public Boolean DeleteTempQPortalUpdateRow(int vintPK)
        {
            #region variable declarations
            Boolean booSuccessful = true;

            clsDALTempQPortalUpdate clsDALTempQPortalUpdate = new clsDALTempQPortalUpdate();

            /**********************************************
             * Job Name:        Delete the TempQPortalUpdate row.
             * Job Description: This method will delete a row in the tblTempQPortalUpdate database table.
             * Documentation:   BLLDocumentation1516.doc
             *********************************************/

            #endregion

            try
            {
                booSuccessful = clsDALTempQPortalUpdate.DeleteRow(vintPK);
            }
            catch (SqlException)
            {
                booSuccessful = false;
                throw;
            }
            catch (Exception)
            {
                booSuccessful = false;
                throw;
            }

            return booSuccessful;
        }
        /// <summary>
        /// Calls the DAL DeleteRows with no key or filter. No overload here takes the caller's
        /// connection and transaction.
        /// </summary>
        public Boolean DeleteTempQPortalUpdateRows()
        {
            #region variable declarations
            Boolean booSuccessful = true;

            clsDALTempQPortalUpdate clsDALTempQPortalUpdate = new clsDALTempQPortalUpdate();

            /**********************************************
             * Job Name:        Delete all TempQPortalUpdate rows.
             * Job Description: This method will delete all rows in the 
             *                  tblTempQPortalUpdate database table.
             * Documentation:   BLLDocumentation1516.doc
             *********************************************/

            #endregion

            try
            {
                booSuccessful = clsDALTempQPortalUpdate.DeleteRows();
            }
            catch (SqlException)
            {
                booSuccessful = false;
                throw;
            }
            catch (Exception)
            {
                booSuccessful = false;
                throw;
            }

            return booSuccessful;
        }
        /// <summary>
        /// Validates, then updates on the DAL's own connection. False covers both a rejected row,
        /// with reasons in rlsBLLMessage, and a DAL failure.
        /// </summary>
        public Boolean UpdateRow(dstTempQPortalUpdate.tblTempQPortalUpdateRow vdrTempQPortalUpdate, ref List<clsBLLMessage> rlsBLLMessage)
        {
            #region variable declarations
            Boolean booSuccessful = true;

            clsDALTempQPortalUpdate clsDALTempQPortalUpdate = new clsDALTempQPortalUpdate();
            clsTempQPortalUpdateValidate clsTempQPortalUpdateValidate = new clsTempQPortalUpdateValidate();

            /**********************************************
             * Job Name:        Update TempQPortalUpdate row.
             * Job Description: This method will update a row in the 
             *                  tblTempQPortalUpdate database table.  Calls the ValidateTempQPortalUpdate
             *                  method which checks the data against the business rules.
             * Documentation:   BLLDocumentation1516.doc
             *********************************************/

            #endregion

            try
            {

                // The DAL is reached only when validation passes, so a rejected row is never
                // written.
                if (clsTempQPortalUpdateValidate.ValidateTempQPortalUpdate(vdrTempQPortalUpdate, ref rlsBLLMessage))
                {
                    booSuccessful = clsDALTempQPortalUpdate.UpdateRow(vdrTempQPortalUpdate);
                }
                else
                {
                    booSuccessful = false;
                }
            }
            catch (SqlException)
            {
                booSuccessful = false;
                throw;
            }
            catch (Exception)
            {
                booSuccessful = false;
                throw;
            }

            return booSuccessful;

        }
        /// <summary>
        /// Same rule as above, but the update runs on the caller's connection and transaction.
        /// Nothing here commits or rolls back.
        /// </summary>
        public Boolean UpdateRow(dstTempQPortalUpdate.tblTempQPortalUpdateRow vdrTempQPortalUpdate, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            #region variable declarations
            Boolean booSuccessful = true;

            clsDALTempQPortalUpdate clsDALTempQPortalUpdate = new clsDALTempQPortalUpdate();
            clsTempQPortalUpdateValidate clsTempQPortalUpdateValidate = new clsTempQPortalUpdateValidate();

            /**********************************************
             * Job Name:        Update TempQPortalUpdate row.
             * Job Description: This method will update a row in the 
             *                  tblTempQPortalUpdate database table.  Calls the ValidateTempQPortalUpdate
             *                  method which checks the data against the business rules.
             * Documentation:   BLLDocumentation1516.doc
             *********************************************/

            #endregion

            try
            {

                if (clsTempQPortalUpdateValidate.ValidateTempQPortalUpdate(vdrTempQPortalUpdate, ref rlsBLLMessage))
                {
                    booSuccessful = clsDALTempQPortalUpdate.UpdateRow(vdrTempQPortalUpdate, ref rcnn, ref rtrn);
                }
                else
                {
                    booSuccessful = false;
                }
            }
            catch (SqlException)
            {
                booSuccessful = false;
                throw;
            }
            catch (Exception)
            {
                booSuccessful = false;
                throw;
            }

            return booSuccessful;

        }
        /// <summary>
        /// Validates, then inserts. When validation fails, rintPKRowJustInserted keeps its incoming
        /// value, so check the return before using it.
        /// </summary>
        public Boolean InsertRow(dstTempQPortalUpdate.tblTempQPortalUpdateRow vdrTempQPortalUpdate, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            #region variable declarations
            Boolean booSuccessful = true;

            clsDALTempQPortalUpdate clsDALTempQPortalUpdate = new clsDALTempQPortalUpdate();
            clsTempQPortalUpdateValidate clsTempQPortalUpdateValidate = new clsTempQPortalUpdateValidate();

            /**********************************************
             * Job Name:        Insert new TempQPortalUpdate row.
             * Job Description: This method will insert a new row in the 
             *                  tblTempQPortalUpdate database table.  Calls the ValidateTempQPortalUpdate
             *                  method which checks the data against the business rules.
             * Documentation:   BLLDocumentation1516.doc
             *********************************************/

            #endregion

            try
            {

                // Validation must come first. Swapping the order would write rows that break the
                // business rules.
                if (clsTempQPortalUpdateValidate.ValidateTempQPortalUpdate(vdrTempQPortalUpdate, ref rlsBLLMessage))
                {
                    booSuccessful = clsDALTempQPortalUpdate.InsertRow(vdrTempQPortalUpdate, ref rintPKRowJustInserted);
                }
                else
                {
                    booSuccessful = false;
                }
            }
            catch (SqlException)
            {
                booSuccessful = false;
                throw;
            }
            catch (Exception)
            {
                booSuccessful = false;
                throw;
            }

            return booSuccessful;
        }
        /// <summary>
        /// Transactional insert. rcnn and rtrn are passed through by reference and stay with the
        /// caller.
        /// </summary>
        public Boolean InsertRow(dstTempQPortalUpdate.tblTempQPortalUpdateRow vdrTempQPortalUpdate, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            #region variable declarations
            Boolean booSuccessful = true;

            clsDALTempQPortalUpdate clsDALTempQPortalUpdate = new clsDALTempQPortalUpdate();
            clsTempQPortalUpdateValidate clsTempQPortalUpdateValidate = new clsTempQPortalUpdateValidate();

            /**********************************************
             * Job Name:        Insert new TempQPortalUpdate row.
             * Job Description: This method will insert a new row in the 
             *                  tblTempQPortalUpdate database table.  Calls the ValidateTempQPortalUpdate
             *                  method which checks the data against the business rules.
             * Documentation:   BLLDocumentation1516.doc
             *********************************************/

            #endregion

            try
            {

                if (clsTempQPortalUpdateValidate.ValidateTempQPortalUpdate(vdrTempQPortalUpdate, ref rlsBLLMessage))
                {
                    booSuccessful = clsDALTempQPortalUpdate.InsertRow(vdrTempQPortalUpdate, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    booSuccessful = false;
                }
            }
            catch (SqlException)
            {
                booSuccessful = false;
                throw;
            }
            catch (Exception)
            {
                booSuccessful = false;
                throw;
            }

            return booSuccessful;
        }
        /// <summary>
        /// Updates when lngPKTempQPortalUpdate is positive, otherwise inserts. No business-rule
        /// check runs on this path.
        /// </summary>
        public Boolean SaveRow(dstTempQPortalUpdate.tblTempQPortalUpdateRow vdrTempQPortalUpdate, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            #region variable declarations
            Boolean booSuccessful = true;

            clsDALTempQPortalUpdate clsDALTempQPortalUpdate = new clsDALTempQPortalUpdate();
            clsTempQPortalUpdateValidate clsTempQPortalUpdateValidate = new clsTempQPortalUpdateValidate();

            /**********************************************
             * Job Name:        Save TempQPortalUpdate row.
             * Job Description: This method will insert a new or update an existing row 
             *                  in the tblTempQPortalUpdate database table.
             * Documentation:   BLLDocumentation1516.doc
             *********************************************/

            #endregion

            try
            {

                // Example: a key of 5 updates row 5. A key of 0 or -3 goes to InsertRow, which
                // receives rintPKRowJustInserted by reference.
                if (vdrTempQPortalUpdate.lngPKTempQPortalUpdate > 0) //existing row
                {
                    booSuccessful = clsDALTempQPortalUpdate.UpdateRow(vdrTempQPortalUpdate);
                }
                else
                {
                    booSuccessful = clsDALTempQPortalUpdate.InsertRow(vdrTempQPortalUpdate, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException)
            {
                booSuccessful = false;
                throw;
            }
            catch (Exception)
            {
                booSuccessful = false;
                throw;
            }

            return booSuccessful;
        }
        /// <summary>
        /// Transactional save with the same key rule and no business-rule check. Commit and
        /// rollback stay with the caller.
        /// </summary>
        public Boolean SaveRow(dstTempQPortalUpdate.tblTempQPortalUpdateRow vdrTempQPortalUpdate, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            #region variable declarations
            Boolean booSuccessful = true;

            clsDALTempQPortalUpdate clsDALTempQPortalUpdate = new clsDALTempQPortalUpdate();
            clsTempQPortalUpdateValidate clsTempQPortalUpdateValidate = new clsTempQPortalUpdateValidate();

            /**********************************************
             * Job Name:        Save TempQPortalUpdate row.
             * Job Description: This method will insert a new or update an existing row 
             *                  in the tblTempQPortalUpdate database table.
             * Documentation:   BLLDocumentation1516.doc
             *********************************************/

            #endregion

            try
            {

                if (vdrTempQPortalUpdate.lngPKTempQPortalUpdate > 0) //existing row
                {
                    booSuccessful = clsDALTempQPortalUpdate.UpdateRow(vdrTempQPortalUpdate, ref rcnn, ref rtrn);
                }
                else
                {
                    booSuccessful = clsDALTempQPortalUpdate.InsertRow(vdrTempQPortalUpdate, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException)
            {
                booSuccessful = false;
                throw;
            }
            catch (Exception)
            {
                booSuccessful = false;
                throw;
            }

            return booSuccessful;
        }

    }
}
