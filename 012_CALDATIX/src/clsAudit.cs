using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using BELNETIX;
using DraleRix;

namespace CALDATIX
{
    /// <summary>
    /// Logic for clsAudit class.
    /// </summary>
    public class clsAudit
    {
        /// <summary>
        /// Calls the DAL select row method that selects a single row on its primary key field.
        /// </summary>
        /// <param name="vintPK">Specifies the primary key field as the select criteria.</param>
        /// <param name="rdtAudit">Populated data table for the data returned in the select query.</param>
        /// <returns>Returns true if successful, otherwise false</returns>
        public bool GetAuditRow(int vintPK, ref dstAudit.tblAuditDataTable rdtAudit)
        {

            // The DAL outcome becomes the return value; an exception from the DAL call goes on to
            // the caller instead of a false result.
            bool blnSucess = true;
            clsDALAudit objDALAudit = new clsDALAudit();

            try
            {
                // The DAL fills the caller's table through the ref argument.
                blnSucess = objDALAudit.SelectRow(vintPK, ref rdtAudit);
            }
            catch (SqlException ex)
            {
                blnSucess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSucess = false;
                throw ex;
            }

            return blnSucess;
        }

        /// <summary>
        /// Calls the DAL select rows method that selects all rows.
        /// </summary>
        /// <param name="rdtAudit">Populated data table for the data returned in the select query.</param>
        /// <returns>Returns true if successful, otherwise false</returns>
        public bool GetAuditRows(ref dstAudit.tblAuditDataTable rdtAudit)
        {
            bool blnSucess = true;
            clsDALAudit objDALAudit = new clsDALAudit();

            try
            {
                // All audit rows are loaded into the caller's table through the ref argument.
                blnSucess = objDALAudit.SelectRows(ref rdtAudit);
            }
            catch (SqlException ex)
            {
                blnSucess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSucess = false;
                throw ex;
            }

            return blnSucess;
        }

        /// <summary>
        /// Calls the DAL delete row method that deletes a single row on its primary key field.
        /// </summary>
        /// <param name="vintPK">Specifies the primary key field as the delete criteria.</param>
        /// <returns>Returns true if successful, otherwise false</returns>
        public bool DeleteAuditRow(int vintPK)
        {
            // Set default value for return
            bool blnSucess = true;
            clsDALAudit objDALAudit = new clsDALAudit();

            try
            {
                // The outcome reported by the DAL is passed back unchanged.
                blnSucess = objDALAudit.DeleteRow(vintPK);
            }
            catch (SqlException ex)
            {
                blnSucess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSucess = false;
                throw ex;
            }

            return blnSucess;
        }

        /// <summary>
        /// Calls the DAL delete rows method that deletes all rows.
        /// </summary>
        /// <returns>Returns true if successful, otherwise false</returns>
        public bool DeleteAuditRows()
        {
            // Set default value for return
            bool blnSucess = true;
            clsDALAudit objDALAudit = new clsDALAudit();

            try
            {
                // This asks the DAL to delete every audit row, not only those of one company or
                // employee.
                blnSucess = objDALAudit.DeleteRows();
            }
            catch (SqlException ex)
            {
                blnSucess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSucess = false;
                throw ex;
            }

            return blnSucess;
        }

        /// <summary>
        /// Calls the DAL insert row method that inserts a new data row for a record.
        /// Validates the data before calling the insert for the table.
        /// </summary>
        /// <param name="vdrAudit">Passes a data row containing the new data to insert.</param>
        /// <param name="rintPKRowJustInserted">Returns the primary key for the row just inserted.</param>
        /// <param name="rlsBLLMessage">Returns a BLL Message object containing any messages generated during processing.</param>
        /// <returns>Returns true if successful, otherwise false</returns>
        public bool InsertRow(dstAudit.tblAuditRow vdrAudit, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Set default value for return
            bool blnSucess = true;
            clsDALAudit objDALAudit = new clsDALAudit();
            // Validation always runs before the DAL is reached, so a row that fails it is never
            // written.
            clsAuditValidate objAuditValidate = new clsAuditValidate();
            try
            {
                //Validation will add BLL messages to rlsBLLMessage if it is invalid.
                if (objAuditValidate.ValidateAudit(vdrAudit, ref rlsBLLMessage) == true)
                {
                    // Only the row that passed validation reaches the DAL, and only this path
                    // passes rintPKRowJustInserted on.
                    blnSucess = objDALAudit.InsertRow(vdrAudit, ref rintPKRowJustInserted);
                }
                else
                {
                    // On a failed validation nothing is written and rintPKRowJustInserted is left
                    // as the caller passed it; the reasons are in rlsBLLMessage.
                    blnSucess = false;
                }

            }
            catch (SqlException ex)
            {
                blnSucess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSucess = false;
                throw ex;
            }

            return blnSucess;
        }

        /// <summary>
        /// Calls the DAL insert row method that inserts a new data row for a record.
        /// Validates the data before calling the insert for the table.
        /// </summary>
        /// <param name="vdrAudit">Passes a data row containing the new data to insert.</param>
        /// <param name="rintPKRowJustInserted">Returns the primary key for the row just inserted.</param>
        /// <param name="rlsBLLMessage">Returns a BLL Message object containing any messages generated during processing.</param>
        /// <param name="rcnn">Requires database connection to be passed in for inclusion in transaction.</param>
        /// <param name="rtrn">Transaction to include the database exection within.</param>
        /// <returns>Returns true if successful, otherwise false</returns>
        public bool InsertRow(dstAudit.tblAuditRow vdrAudit, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {

            bool blnSucess = true;
            clsDALAudit objDALAudit = new clsDALAudit();
            // Same order as the plain InsertRow: validate first, then write inside the caller's
            // transaction.
            clsAuditValidate objAuditValidate = new clsAuditValidate();
            try
            {
                //Validation will add BLL messages to rlsBLLMessage if it is invalid.
                if (objAuditValidate.ValidateAudit(vdrAudit, ref rlsBLLMessage) == true)
                {
                    // The connection and transaction are only passed through; this method neither
                    // commits nor rolls back, so the caller owns both.
                    blnSucess = objDALAudit.InsertRow(vdrAudit, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    // A failed validation leaves the caller's transaction untouched, so the caller
                    // decides whether to roll back.
                    blnSucess = false;
                }

            }
            catch (SqlException ex)
            {
                blnSucess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSucess = false;
                throw ex;
            }

            return blnSucess;
        }

        /// <summary>
        /// Calls the DAL update row method that updates a single data row for a record.
        /// </summary>
        /// <param name="vdrAudit">Passes a data row containing the data to update.</param>
        /// <param name="rlsBLLMessage">Returns a BLL Message object containing any messages generated during processing.</param> 
        /// <returns>Returns true if successful, otherwise false</returns>
        public bool UpdateRow(dstAudit.tblAuditRow vdrAudit, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Set default value for return
            bool blnSucess = true;
            clsDALAudit objDALAudit = new clsDALAudit();
            // Validation runs before the update, so an invalid row never reaches the DAL.
            clsAuditValidate objAuditValidate = new clsAuditValidate();
            try
            {
                //Validation will add BLL messages to rlsBLLMessage if it is invalid.
                if (objAuditValidate.ValidateAudit(vdrAudit, ref rlsBLLMessage) == true)
                {
                    blnSucess = objDALAudit.UpdateRow(vdrAudit);
                }
                else
                {
                    // Nothing is written when validation fails; the caller reads rlsBLLMessage for
                    // the reasons.
                    blnSucess = false;
                }

            }
            catch (SqlException ex)
            {
                blnSucess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSucess = false;
                throw ex;
            }

            return blnSucess;
        }

        /// <summary>
        /// Calls the DAL update row method that updates a single data row for a record.
        /// </summary>
        /// <param name="vdrAudit">Passes a data row containing the data to update.</param>
        /// <param name="rlsBLLMessage">Returns a BLL Message object containing any messages generated during processing.</param> 
        /// <param name="rcnn">Requires database connection to be passed in for inclusion in transaction.</param>
        /// <param name="rtrn">Transaction to include the database exection within.</param>
        /// <returns>Returns true if successful, otherwise false</returns>
        public bool UpdateRow(dstAudit.tblAuditRow vdrAudit, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Set default value for return
            bool blnSucess = true;
            clsDALAudit objDALAudit = new clsDALAudit();
            clsAuditValidate objAuditValidate = new clsAuditValidate();
            try
            {
                //Validation will add BLL messages to rlsBLLMessage if it is invalid.
                if (objAuditValidate.ValidateAudit(vdrAudit, ref rlsBLLMessage) == true)
                {
                    // The update joins the caller's transaction; commit and rollback stay with the
                    // caller.
                    blnSucess = objDALAudit.UpdateRow(vdrAudit, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSucess = false;
                }

            }
            catch (SqlException ex)
            {
                blnSucess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSucess = false;
                throw ex;
            }

            return blnSucess;
        }

        /// <summary>
        /// Determines if the data row has a populated primary key and calls the update or insert method.
        /// </summary>
        /// <param name="vdrAudit">Passes a data row containing the data to save.</param>
        /// <param name="rintPKRowJustInserted">Returns the primary key for the row just inserted.</param>
        /// <param name="rlsBLLMessage">Returns a BLL Message object containing any messages generated during processing.</param> 
        /// <returns>Returns true if successful, otherwise false</returns>
        public bool SaveRow(dstAudit.tblAuditRow vdrAudit, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Set default value for return
            bool blnSucess = true;
            clsDALAudit objDALAudit = new clsDALAudit();

            try
            {
                // A key above zero means the row already exists and is updated; zero or a negative
                // key sends it to insert.
                if (vdrAudit.lngPKAudit > 0)
                {
                    // This path goes through UpdateRow, so validation runs and any messages are
                    // added to rlsBLLMessage.
                    blnSucess = UpdateRow(vdrAudit, ref rlsBLLMessage);
                }
                else
                {
                    // Only the insert path passes rintPKRowJustInserted on; after an update it
                    // keeps the value the caller passed in.
                    blnSucess = InsertRow(vdrAudit, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }
            }
            catch (SqlException ex)
            {
                blnSucess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSucess = false;
                throw ex;
            }

            return blnSucess;
        }

        /// <summary>
        /// Determines if the data row has a populated primary key and calls the update or insert method.
        /// </summary>
        /// <param name="vdrAudit">Passes a data row containing the data to save.</param>
        /// <param name="rintPKRowJustInserted">Returns the primary key for the row just inserted.</param>
        /// <param name="rlsBLLMessage">Returns a BLL Message object containing any messages generated during processing.</param> 
        /// <param name="rcnn">Requires database connection to be passed in for inclusion in transaction.</param>
        /// <param name="rtrn">Transaction to include the database exection within.</param>
        /// <returns>Returns true if successful, otherwise false</returns>
        public bool SaveRow(dstAudit.tblAuditRow vdrAudit, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Set default value for return
            bool blnSucess = true;
            clsDALAudit objDALAudit = new clsDALAudit();

            try
            {
                // A key above zero picks update, anything else picks insert, as in the plain
                // SaveRow.
                if (vdrAudit.lngPKAudit > 0)
                {
                    // Validation runs through UpdateRow, and the caller's connection and transaction are
                    // only passed through.
                    blnSucess = UpdateRow(vdrAudit, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    // The new key comes back through rintPKRowJustInserted; the caller still has
                    // to commit.
                    blnSucess = InsertRow(vdrAudit, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException ex)
            {
                blnSucess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSucess = false;
                throw ex;
            }

            return blnSucess;
        }

        /// <summary>
        /// Calls the DAL select rows method that selects multiple rows filtered on the FKCompany foreign key field.
        /// </summary>
        /// <param name="vintFK">Specifies the FKCompany foreign field as the select criteria.</param>
        /// <param name="rdtAudit">Populated data table for the data returned in the select query.</param>
        /// <returns>Returns true if successful, otherwise false</returns>
        public bool GetRowsByFKCompany(int vintFK, ref dstAudit.tblAuditDataTable rdtAudit)
        {

            bool blnSucess = true;
            clsDALAudit objDALAudit = new clsDALAudit();

            try
            {
                // Only rows whose FKCompany matches vintFK are loaded into the caller's table.
                blnSucess = objDALAudit.SelectByFKCompany(vintFK, ref rdtAudit);
            }
            catch (SqlException ex)
            {
                blnSucess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSucess = false;
                throw ex;
            }

            return blnSucess;
        }

        /// <summary>
        /// Calls the DAL select rows method that selects multiple rows filtered on the FKEmployee foreign key field.
        /// </summary>
        /// <param name="vintFK">Specifies the FKEmployee foreign field as the select criteria.</param>
        /// <param name="rdtAudit">Populated data table for the data returned in the select query.</param>
        /// <returns>Returns true if successful, otherwise false</returns>
        public bool GetRowsByFKEmployee(int vintFK, ref dstAudit.tblAuditDataTable rdtAudit)
        {

            bool blnSucess = true;
            clsDALAudit objDALAudit = new clsDALAudit();

            try
            {
                // Only rows whose FKEmployee matches vintFK are loaded into the caller's table.
                blnSucess = objDALAudit.SelectByFKEmployee(vintFK, ref rdtAudit);
            }
            catch (SqlException ex)
            {
                blnSucess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSucess = false;
                throw ex;
            }

            return blnSucess;
        }

        /// <summary>
        /// Calls the DAL delete rows method that deletes multiple rows filtered on the FKCompany foreign key field.
        /// </summary>
        /// <param name="vintFK">Specifies the FKCompany foreign field as the delete criteria.</param>
        /// <returns>Returns true if successful, otherwise false</returns>
        public bool DeleteRowsByFKCompany(int vintFK)
        {
            // Set default value for return
            bool blnSucess = true;
            clsDALAudit objDALAudit = new clsDALAudit();

            try
            {
                // Every audit row of that company is removed in one call.
                blnSucess = objDALAudit.DeleteByFKCompany(vintFK);
            }
            catch (SqlException ex)
            {
                blnSucess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSucess = false;
                throw ex;
            }

            return blnSucess;
        }

        /// <summary>
        /// Calls the DAL delete rows method that deletes multiple rows filtered on the FKEmployee foreign key field.
        /// </summary>
        /// <param name="vintFK">Specifies the FKEmployee foreign field as the delete criteria.</param>
        /// <returns>Returns true if successful, otherwise false</returns>
        public bool DeleteRowsByFKEmployee(int vintFK)
        {
            // Set default value for return
            bool blnSucess = true;
            clsDALAudit objDALAudit = new clsDALAudit();

            try
            {
                // Every audit row of that employee is removed in one call.
                blnSucess = objDALAudit.DeleteByFKEmployee(vintFK);
            }
            catch (SqlException ex)
            {
                blnSucess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSucess = false;
                throw ex;
            }

            return blnSucess;
        }
    }
}
