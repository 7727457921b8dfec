using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using BELNETIX;

namespace CALDATIX
{
    /// <summary>
    /// Business-layer wrapper over clsDALSubmission. Insert, update and save run ValidateSubmission
    /// before writing, while get, delete and the company-key methods go straight to the DAL.
    /// Connection and transaction overloads only pass them on, so commit, rollback and closing stay
    /// with the caller.
    /// </summary>
    public class clsSubmission
    {
        /// <summary>
        /// Passes vintPK to the DAL SelectRow and returns its result. Rows are loaded into the
        /// table passed by reference.
        /// </summary>
        public Boolean GetSubmissionRow(int vintPK, ref dstSubmission.tblSubmissionDataTable rdtSubmission)
        {
            #region variable declarations
            Boolean booSuccessful = true;

            clsDALSubmission clsDALSubmission = new clsDALSubmission();

            /**********************************************
             * Job Name:        Get the Submission row.
             * Job Description: This method will get back a collection of all the rows in 
             *                  the tblSubmission database table.
             * Documentation:   BLLDocumentation1415_109.doc
             *********************************************/

            #endregion

            try
            {
                booSuccessful = clsDALSubmission.SelectRow(vintPK, ref rdtSubmission);
            }
            catch (SqlException exc_SQLException)
            {
                booSuccessful = false;
                // Rethrowing the caught variable starts the stack trace at this line rather than
                // where the DAL call failed.
                throw exc_SQLException;
            }
            catch (Exception exc_Exception)
            {
                booSuccessful = false;
                throw exc_Exception;
            }

            return booSuccessful;
        }
        /// <summary>
        /// Returns the DAL SelectRows result, with rows loaded into rdtSubmission.
        /// </summary>
        public Boolean GetSubmissionRows(ref dstSubmission.tblSubmissionDataTable rdtSubmission)
        {
            #region variable declarations
            Boolean booSuccessful = true;

            clsDALSubmission clsDALSubmission = new clsDALSubmission();

            /**********************************************
             * Job Name:        Get the Submission rows.
             * Job Description: This method will get back a collection of all the rows in 
             *                  the tblSubmission database table.
             * Documentation:   BLLDocumentation1415_109.doc
             *********************************************/

            #endregion

            try
            {
                booSuccessful = clsDALSubmission.SelectRows(ref rdtSubmission);
            }
            catch (SqlException exc_SQLException)
            {
                booSuccessful = false;
                throw exc_SQLException;
            }
            catch (Exception exc_Exception)
            {
                booSuccessful = false;
                throw exc_Exception;
            }

            return booSuccessful;
        }
        /// <summary>
        /// Deletes by key with no business-rule check and outside any caller transaction.
        /// </summary>
        public Boolean DeleteSubmissionRow(int vintPK)
        {
            #region variable declarations
            Boolean booSuccessful = true;

            clsDALSubmission clsDALSubmission = new clsDALSubmission();

            /**********************************************
             * Job Name:        Delete the Submission row.
             * Job Description: This method will delete a row in the tblSubmission database table.
             * Documentation:   BLLDocumentation1415_109.doc
             *********************************************/

            #endregion

            try
            {
                booSuccessful = clsDALSubmission.DeleteRow(vintPK);
            }
            catch (SqlException exc_SQLException)
            {
                booSuccessful = false;
                throw exc_SQLException;
            }
            catch (Exception exc_Exception)
            {
                booSuccessful = false;
                throw exc_Exception;
            }

            return booSuccessful;
        }
        /// <summary>
        /// Calls the DAL DeleteRows with no key or filter. No overload here takes the caller's
        /// connection and transaction.
        /// </summary>
        public Boolean DeleteSubmissionRows()
        {
            #region variable declarations
            Boolean booSuccessful = true;

            clsDALSubmission clsDALSubmission = new clsDALSubmission();

            /**********************************************
             * Job Name:        Delete all Submission rows.
             * Job Description: This method will delete all rows in the 
             *                  tblSubmission database table.
             * Documentation:   BLLDocumentation1415_109.doc
             *********************************************/

            #endregion

            try
            {
                booSuccessful = clsDALSubmission.DeleteRows();
            }
            catch (SqlException exc_SQLException)
            {
                booSuccessful = false;
                throw exc_SQLException;
            }
            catch (Exception exc_Exception)
            {
                booSuccessful = false;
                throw exc_Exception;
            }

            return booSuccessful;
        }
        /// <summary>
        /// Validates, then inserts on the DAL's own connection. False means either validation
        /// failed, with reasons in rlsBLLMessage, or the DAL reported failure.
        /// </summary>
        public Boolean InsertRow(dstSubmission.tblSubmissionRow vdrSubmission, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            #region variable declarations
            Boolean booSuccessful = true;

            clsDALSubmission clsDALSubmission = new clsDALSubmission();
            clsSubmissionValidate clsSubmissionValidate = new clsSubmissionValidate();

            /**********************************************
             * Job Name:        Insert new Submission row.
             * Job Description: This method will insert a new row in the 
             *                  tblSubmission database table.  Calls the ValidateSubmission
             *                  method which checks the data against the business rules.
             * Documentation:   BLLDocumentation1415_109.doc
             *********************************************/

            #endregion

            try
            {

                // The DAL is reached only when ValidateSubmission returns true. A rejected row is
                // never written, and rintPKRowJustInserted keeps its incoming value.
                if (clsSubmissionValidate.ValidateSubmission(vdrSubmission, ref rlsBLLMessage))
                {
                    booSuccessful = clsDALSubmission.InsertRow(vdrSubmission, ref rintPKRowJustInserted);
                }
                else
                {
                    booSuccessful = false;
                }
            }
            catch (SqlException exc_SQLException)
            {
                booSuccessful = false;
                throw exc_SQLException;
            }
            catch (Exception exc_Exception)
            {
                booSuccessful = false;
                throw exc_Exception;
            }

            return booSuccessful;
        }
        /// <summary>
        /// Same as the overload above, but the insert runs on the caller's connection and
        /// transaction so it can be grouped with other writes. Nothing here commits or rolls back.
        /// </summary>
        public Boolean InsertRow(dstSubmission.tblSubmissionRow vdrSubmission, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            #region variable declarations
            Boolean booSuccessful = true;

            clsDALSubmission clsDALSubmission = new clsDALSubmission();
            clsSubmissionValidate clsSubmissionValidate = new clsSubmissionValidate();

            /**********************************************
             * Job Name:        Insert new Submission row.
             * Job Description: This method will insert a new row in the 
             *                  tblSubmission database table.  Calls the ValidateSubmission
             *                  method which checks the data against the business rules.
             * Documentation:   BLLDocumentation1415_109.doc
             *********************************************/

            #endregion

            try
            {

                if (clsSubmissionValidate.ValidateSubmission(vdrSubmission, ref rlsBLLMessage))
                {
                    booSuccessful = clsDALSubmission.InsertRow(vdrSubmission, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    booSuccessful = false;
                }
            }
            catch (SqlException exc_SQLException)
            {
                booSuccessful = false;
                throw exc_SQLException;
            }
            catch (Exception exc_Exception)
            {
                booSuccessful = false;
                throw exc_Exception;
            }

            return booSuccessful;
        }
        /// <summary>
        /// Validates, then updates on the DAL's own connection. A false return covers both a
        /// rejected row and a failed DAL update.
        /// </summary>
        public Boolean UpdateRow(dstSubmission.tblSubmissionRow vdrSubmission, ref List<clsBLLMessage> rlsBLLMessage)
        {
            #region variable declarations
            Boolean booSuccessful = true;

            clsDALSubmission clsDALSubmission = new clsDALSubmission();
            clsSubmissionValidate clsSubmissionValidate = new clsSubmissionValidate();

            /**********************************************
             * Job Name:        Update Submission row.
             * Job Description: This method will update a row in the 
             *                  tblSubmission database table.  Calls the ValidateSubmission
             *                  method which checks the data against the business rules.
             * Documentation:   BLLDocumentation1415_109.doc
             *********************************************/

            #endregion

            try
            {

                // Validation must come first. Swapping the order would write rows that break the
                // business rules.
                if (clsSubmissionValidate.ValidateSubmission(vdrSubmission, ref rlsBLLMessage))
                {
                    booSuccessful = clsDALSubmission.UpdateRow(vdrSubmission);
                }
                else
                {
                    booSuccessful = false;
                }
            }
            catch (SqlException exc_SQLException)
            {
                booSuccessful = false;
                throw exc_SQLException;
            }
            catch (Exception exc_Exception)
            {
                booSuccessful = false;
                throw exc_Exception;
            }

            return booSuccessful;

        }
        /// <summary>
        /// Transactional update. rcnn and rtrn are passed through by reference and remain the
        /// caller's to commit, roll back and close.
        /// </summary>
        public Boolean UpdateRow(dstSubmission.tblSubmissionRow vdrSubmission, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            #region variable declarations
            Boolean booSuccessful = true;

            clsDALSubmission clsDALSubmission = new clsDALSubmission();
            clsSubmissionValidate clsSubmissionValidate = new clsSubmissionValidate();

            /**********************************************
             * Job Name:        Update Submission row.
             * Job Description: This method will update a row in the 
             *                  tblSubmission database table.  Calls the ValidateSubmission
             *                  method which checks the data against the business rules.
             * Documentation:   BLLDocumentation1415_109.doc
             *********************************************/

            #endregion

            try
            {

                if (clsSubmissionValidate.ValidateSubmission(vdrSubmission, ref rlsBLLMessage))
                {
                    booSuccessful = clsDALSubmission.UpdateRow(vdrSubmission, ref rcnn, ref rtrn);
                }
                else
                {
                    booSuccessful = false;
                }
            }
            catch (SqlException exc_SQLException)
            {
                booSuccessful = false;
                throw exc_SQLException;
            }
            catch (Exception exc_Exception)
            {
                booSuccessful = false;
                throw exc_Exception;
            }

            return booSuccessful;

        }
        /// <summary>
        /// Updates when lngPKSubmission is positive, otherwise inserts. Like InsertRow and
        /// UpdateRow, this path calls ValidateSubmission first.
        /// </summary>
        public Boolean SaveRow(dstSubmission.tblSubmissionRow vdrSubmission, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            #region variable declarations
            Boolean booSuccessful = true;

            clsDALSubmission clsDALSubmission = new clsDALSubmission();

            /**********************************************
             * Job Name:        Save Submission row.
             * Job Description: This method will insert a new or update an existing row 
             *                  in the tblSubmission database table.
             * Documentation:   BLLDocumentation1415_109.doc
             *********************************************/

            #endregion

            try
            {

                // Example: a key of 8 updates row 8. A key of 0 or -2 goes to InsertRow, which
                // receives rintPKRowJustInserted by reference.
                if (!new clsSubmissionValidate().ValidateSubmission(vdrSubmission, ref rlsBLLMessage))
                {
                    booSuccessful = false;
                }
                else if (vdrSubmission.lngPKSubmission > 0) //existing row
                {
                    booSuccessful = clsDALSubmission.UpdateRow(vdrSubmission);
                }
                else
                {
                    booSuccessful = clsDALSubmission.InsertRow(vdrSubmission, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException exc_SQLException)
            {
                booSuccessful = false;
                throw exc_SQLException;
            }
            catch (Exception exc_Exception)
            {
                booSuccessful = false;
                throw exc_Exception;
            }

            return booSuccessful;
        }
        /// <summary>
        /// Transactional save with the same key rule, validated first. Commit and rollback stay
        /// with the caller.
        /// </summary>
        public Boolean SaveRow(dstSubmission.tblSubmissionRow vdrSubmission, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            #region variable declarations
            Boolean booSuccessful = true;

            clsDALSubmission clsDALSubmission = new clsDALSubmission();

            /**********************************************
             * Job Name:        Save Submission row.
             * Job Description: This method will insert a new or update an existing row 
             *                  in the tblSubmission database table.
             * Documentation:   BLLDocumentation1415_109.doc
             *********************************************/

            #endregion

            try
            {

                if (!new clsSubmissionValidate().ValidateSubmission(vdrSubmission, ref rlsBLLMessage))
                {
                    booSuccessful = false;
                }
                else if (vdrSubmission.lngPKSubmission > 0) //existing row
                {
                    booSuccessful = clsDALSubmission.UpdateRow(vdrSubmission, ref rcnn, ref rtrn);
                }
                else
                {
                    booSuccessful = clsDALSubmission.InsertRow(vdrSubmission, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException exc_SQLException)
            {
                booSuccessful = false;
                throw exc_SQLException;
            }
            catch (Exception exc_Exception)
            {
                booSuccessful = false;
                throw exc_Exception;
            }

            return booSuccessful;
        }

        /// <summary>
        /// Passes the company key vintFK to the DAL SelectByFKCompany and returns its result. The
        /// rows go into rdtSubmission.
        /// </summary>
        public Boolean GetRowsByFKCompany(int vintFK, ref dstSubmission.tblSubmissionDataTable rdtSubmission)
        {
            #region variable declarations
            Boolean booSuccessful = true;

            clsDALSubmission clsDALSubmission = new clsDALSubmission();

            /**********************************************
             * Job Name:        Get the Submission rows.
             * Job Description: This method will get back the rows in the 
             *                  tblSubmission database table for a company.
             * Documentation:   BLLDocumentation1415_109.doc
             *********************************************/

            #endregion

            try
            {
                booSuccessful = clsDALSubmission.SelectByFKCompany(vintFK, ref rdtSubmission);
            }
            catch (SqlException exc_SQLException)
            {
                booSuccessful = false;
                throw exc_SQLException;
            }
            catch (Exception exc_Exception)
            {
                booSuccessful = false;
                throw exc_Exception;
            }

            return booSuccessful;
        }
        /// <summary>
        /// Deletes through the DAL by company key vintFK in one call, with no business-rule check
        /// and outside any caller transaction.
        /// </summary>
        public Boolean DeleteRowsByFKCompany(int vintFK)
        {
            #region variable declarations
            Boolean booSuccessful = true;

            clsDALSubmission clsDALSubmission = new clsDALSubmission();

            /**********************************************
             * Job Name:        Delete the Submission rows of a company.
             * Job Description: This method will delete the rows in the 
             *                  tblSubmission database table for a company.
             * Documentation:   BLLDocumentation1415_109.doc
             *********************************************/

            #endregion

            try
            {
                booSuccessful = clsDALSubmission.DeleteByFKCompany(vintFK);
            }
            catch (SqlException exc_SQLException)
            {
                booSuccessful = false;
                throw exc_SQLException;
            }
            catch (Exception exc_Exception)
            {
                booSuccessful = false;
                throw exc_Exception;
            }

            return booSuccessful;
        }
    }
}
