using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using BELNETIX;

namespace CALDATIX
{
    /// <summary>
    /// Business-layer wrapper over clsDALVariant. Insert and update run ValidateVariant before
    /// writing, while get, delete and save go straight to the DAL. Overloads that take a connection
    /// and transaction only pass them on, so commit, rollback and closing stay with the caller.
    /// </summary>
    public class clsVariant
    {
        /// <summary>
        /// Returns the type of the Variant row named by the configuration's lngFKVariant. It yields
        /// VariantTypeNull when either lookup reports false, and exceptions from either lookup
        /// reach the caller.
        /// </summary>
        public DraleRix.Payroll.Enums.VariantType GetVariantType()
        {
            #region variable declarations
            Boolean booSuccessful = true;
            clsConfiguration clsConfiguration = new clsConfiguration();
            dstConfiguration.tblConfigurationDataTable dtbConfiguration = new dstConfiguration.tblConfigurationDataTable();
            dstConfiguration.tblConfigurationRow dtrConfiguration;
            clsVariant clsVariant = new clsVariant();
            dstVariant.tblVariantDataTable dtbVariant = new dstVariant.tblVariantDataTable();
            dstVariant.tblVariantRow dtrVariant;
            DraleRix.Payroll.Enums.VariantType enmVariantType = DraleRix.Payroll.Enums.VariantType.VariantTypeNull;

            /**********************************************
             * Job Name:        Get the Variant type.
             * Job Description: This method will get the variant type of the Variant row
             *                  referenced by the configuration.
             * Documentation:   BLLDocumentation1516.doc
             *********************************************/
            #endregion

            try
            {

                // This must succeed before any configuration row is read. A false result leaves
                // the return value at VariantTypeNull.
                booSuccessful = clsConfiguration.GetConfigurationRows(ref dtbConfiguration);


                if (booSuccessful)
                {

                    // Only the first configuration row is used. An empty table makes the Rows
                    // indexer throw IndexOutOfRangeException, which the catch below rethrows.
                    dtrConfiguration = (dstConfiguration.tblConfigurationRow)dtbConfiguration.Rows[0];
                    // clsVariant here is a fresh instance of this class, used only for its
                    // GetVariantRow lookup.
                    if (clsVariant.GetVariantRow(dtrConfiguration.lngFKVariant, ref dtbVariant))
                    {

                        // A true result is taken to mean at least one row came back. With none,
                        // the indexer throws.
                        dtrVariant = (dstVariant.tblVariantRow)dtbVariant.Rows[0];
                        // The stored number is cast straight to the enum. C# allows any integer in
                        // this cast, so a value with no matching member is returned, not rejected.
                        enmVariantType = (DraleRix.Payroll.Enums.VariantType)dtrVariant.lngVariantType;
                    }
                }
            }
            catch (SqlException)
            {
                // Database and other failures are not turned into VariantTypeNull; they reach the
                // caller unchanged.
                booSuccessful = false;
                throw;
            }
            catch (Exception)
            {
                booSuccessful = false;
                throw;
            }

            return enmVariantType;
        }
        /// <summary>
        /// Hands vintPK to the DAL SelectRow and reports its result. The rows go into the table
        /// passed by reference.
        /// </summary>
        public Boolean GetVariantRow(int vintPK, ref dstVariant.tblVariantDataTable rdtVariant)
        {
            #region variable declarations
            Boolean booSuccessful = true;

            clsDALVariant clsDALVariant = new clsDALVariant();

            /**********************************************
             * Job Name:        Get the Variant row.
             * Job Description: This method will get back a collection of all the rows in 
             *                  the tblVariant database table.
             * Documentation:   BLLDocumentation1516.doc
             *********************************************/

            #endregion

            try
            {
                booSuccessful = clsDALVariant.SelectRow(vintPK, ref rdtVariant);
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
        /// Reports the DAL SelectRows result, with rows loaded into rdtVariant.
        /// </summary>
        public Boolean GetVariantRows(ref dstVariant.tblVariantDataTable rdtVariant)
        {
            #region variable declarations
            Boolean booSuccessful = true;

            clsDALVariant clsDALVariant = new clsDALVariant();

            /**********************************************
             * Job Name:        Get the Variant rows.
             * Job Description: This method will get back a collection of all the rows in 
             *                  the tblVariant database table.
             * Documentation:   BLLDocumentation1516.doc
             *********************************************/

            #endregion

            try
            {
                booSuccessful = clsDALVariant.SelectRows(ref rdtVariant);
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
        /// Deletes by key through the DAL with no business-rule check and outside any caller
        /// transaction.
        /// </summary>
        public Boolean DeleteVariantRow(int vintPK)
        {
            #region variable declarations
            Boolean booSuccessful = true;

            clsDALVariant clsDALVariant = new clsDALVariant();

            /**********************************************
             * Job Name:        Delete the Variant row.
             * Job Description: This method will delete a row in the tblVariant database table.
             * Documentation:   BLLDocumentation1516.doc
             *********************************************/

            #endregion

            try
            {
                booSuccessful = clsDALVariant.DeleteRow(vintPK);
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
        public Boolean DeleteVariantRows()
        {
            #region variable declarations
            Boolean booSuccessful = true;

            clsDALVariant clsDALVariant = new clsDALVariant();

            /**********************************************
             * Job Name:        Delete all Variant rows.
             * Job Description: This method will delete all rows in the 
             *                  tblVariant database table.
             * Documentation:   BLLDocumentation1516.doc
             *********************************************/

            #endregion

            try
            {
                booSuccessful = clsDALVariant.DeleteRows();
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
        /// Validates first, then inserts on the DAL's own connection. False means either validation
        /// failed, with reasons in rlsBLLMessage, or the DAL reported failure.
        /// </summary>
        public Boolean InsertRow(dstVariant.tblVariantRow vdrVariant, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            #region variable declarations
            Boolean booSuccessful = true;

            clsDALVariant clsDALVariant = new clsDALVariant();
            clsVariantValidate clsVariantValidate = new clsVariantValidate();

            /**********************************************
             * Job Name:        Insert new Variant row.
             * Job Description: This method will insert a new row in the 
             *                  tblVariant database table.  Calls the ValidateVariant
             *                  method which checks the data against the business rules.
             * Documentation:   BLLDocumentation1516.doc
             *********************************************/

            #endregion

            try
            {

                // The DAL is reached only when ValidateVariant returns true. A rejected row is
                // never written, and rintPKRowJustInserted keeps its incoming value.
                if (clsVariantValidate.ValidateVariant(vdrVariant, ref rlsBLLMessage))
                {
                    booSuccessful = clsDALVariant.InsertRow(vdrVariant, ref rintPKRowJustInserted);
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
        public Boolean InsertRow(dstVariant.tblVariantRow vdrVariant, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            #region variable declarations
            Boolean booSuccessful = true;

            clsDALVariant clsDALVariant = new clsDALVariant();
            clsVariantValidate clsVariantValidate = new clsVariantValidate();

            /**********************************************
             * Job Name:        Insert new Variant row.
             * Job Description: This method will insert a new row in the 
             *                  tblVariant database table.  Calls the ValidateVariant
             *                  method which checks the data against the business rules.
             * Documentation:   BLLDocumentation1516.doc
             *********************************************/

            #endregion

            try
            {

                if (clsVariantValidate.ValidateVariant(vdrVariant, ref rlsBLLMessage))
                {
                    // A false from validation skips this call and leaves the transaction for the
                    // caller to decide on.
                    booSuccessful = clsDALVariant.InsertRow(vdrVariant, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
        public Boolean UpdateRow(dstVariant.tblVariantRow vdrVariant, ref List<clsBLLMessage> rlsBLLMessage)
        {
            #region variable declarations
            Boolean booSuccessful = true;

            clsDALVariant clsDALVariant = new clsDALVariant();
            clsVariantValidate clsVariantValidate = new clsVariantValidate();

            /**********************************************
             * Job Name:        Update Variant row.
             * Job Description: This method will update a row in the 
             *                  tblVariant database table.  Calls the ValidateVariant
             *                  method which checks the data against the business rules.
             * Documentation:   BLLDocumentation1516.doc
             *********************************************/

            #endregion

            try
            {

                if (clsVariantValidate.ValidateVariant(vdrVariant, ref rlsBLLMessage))
                {
                    booSuccessful = clsDALVariant.UpdateRow(vdrVariant);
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
        public Boolean UpdateRow(dstVariant.tblVariantRow vdrVariant, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            #region variable declarations
            Boolean booSuccessful = true;

            clsDALVariant clsDALVariant = new clsDALVariant();
            clsVariantValidate clsVariantValidate = new clsVariantValidate();

            /**********************************************
             * Job Name:        Update Variant row.
             * Job Description: This method will update a row in the 
             *                  tblVariant database table.  Calls the ValidateVariant
             *                  method which checks the data against the business rules.
             * Documentation:   BLLDocumentation1516.doc
             *********************************************/

            #endregion

            try
            {

                if (clsVariantValidate.ValidateVariant(vdrVariant, ref rlsBLLMessage))
                {
                    booSuccessful = clsDALVariant.UpdateRow(vdrVariant, ref rcnn, ref rtrn);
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
        /// Inserts when lngPKVariant is zero or negative, otherwise updates. Unlike InsertRow and
        /// UpdateRow, this path never calls ValidateVariant.
        /// </summary>
        public Boolean SaveRow(dstVariant.tblVariantRow vdrVariant, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            #region variable declarations
            Boolean booSuccessful = true;

            clsDALVariant clsDALVariant = new clsDALVariant();

            /**********************************************
             * Job Name:        Save Variant row.
             * Job Description: This method will insert a new or update an existing row 
             *                  in the tblVariant database table.
             * Documentation:   BLLDocumentation1516.doc
             *********************************************/

            #endregion

            try
            {

                // Example: a key of 0 or -1 inserts. A key of 12 updates row 12 and does not pass
                // rintPKRowJustInserted to the DAL.
                if (vdrVariant.lngPKVariant <= 0) //new row
                {
                    booSuccessful = clsDALVariant.InsertRow(vdrVariant, ref rintPKRowJustInserted);
                }
                else
                {
                    booSuccessful = clsDALVariant.UpdateRow(vdrVariant);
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
        /// Transactional form of SaveRow with the same key rule and no validation. Commit and
        /// rollback stay with the caller.
        /// </summary>
        public Boolean SaveRow(dstVariant.tblVariantRow vdrVariant, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            #region variable declarations
            Boolean booSuccessful = true;

            clsDALVariant clsDALVariant = new clsDALVariant();

            /**********************************************
             * Job Name:        Save Variant row.
             * Job Description: This method will insert a new or update an existing row 
             *                  in the tblVariant database table.
             * Documentation:   BLLDocumentation1516.doc
             *********************************************/

            #endregion

            try
            {

                if (vdrVariant.lngPKVariant <= 0) //new row
                {
                    booSuccessful = clsDALVariant.InsertRow(vdrVariant, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    booSuccessful = clsDALVariant.UpdateRow(vdrVariant, ref rcnn, ref rtrn);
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
    }
}
