using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using BELNETIX;
using DraleRix;

namespace CALDATIX
{
    /// <summary>
    /// Logic for clsBillingRate class.
    /// </summary>
    public class clsBillingRate
    {
        /// <summary>
        /// Calls the DAL select row method that selects a single row on its primary key field.
        /// </summary>
        /// <param name="vintPK">Specifies the primary key field as the select criteria.</param>
        /// <param name="rdtBillingRate">Populated data table for the data returned in the select query.</param>
        /// <returns>Returns true if successful, otherwise false</returns>
        public bool GetBillingRateRow(int vintPK, ref dstBillingRate.tblBillingRateDataTable rdtBillingRate)
        {

            // The DAL outcome becomes the return value; an exception from the DAL call goes on to
            // the caller instead of a false result.
            bool blnSucess = true;
            clsDALBillingRate objDALBillingRate = new clsDALBillingRate();

            try
            {
                // The DAL fills the caller's table through the ref argument, so the caller sees
                // the rows on return.
                blnSucess = objDALBillingRate.SelectRow(vintPK, ref rdtBillingRate);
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
        /// <param name="rdtBillingRate">Populated data table for the data returned in the select query.</param>
        /// <returns>Returns true if successful, otherwise false</returns>
        public bool GetBillingRateRows(ref dstBillingRate.tblBillingRateDataTable rdtBillingRate)
        {
            bool blnSucess = true;
            clsDALBillingRate objDALBillingRate = new clsDALBillingRate();

            try
            {
                // All rows of the billing rate table are loaded into the caller's table through
                // the ref argument.
                blnSucess = objDALBillingRate.SelectRows(ref rdtBillingRate);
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
        public bool DeleteBillingRateRow(int vintPK)
        {
            // Set default value for return
            bool blnSucess = true;
            clsDALBillingRate objDALBillingRate = new clsDALBillingRate();

            try
            {
                // The outcome reported by the DAL is passed back unchanged.
                blnSucess = objDALBillingRate.DeleteRow(vintPK);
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
        public bool DeleteBillingRateRows()
        {
            // Set default value for return
            bool blnSucess = true;
            clsDALBillingRate objDALBillingRate = new clsDALBillingRate();

            try
            {
                // This asks the DAL to delete every billing rate row, not only those of one
                // customer.
                blnSucess = objDALBillingRate.DeleteRows();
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
        /// <param name="vdrBillingRate">Passes a data row containing the new data to insert.</param>
        /// <param name="rintPKRowJustInserted">Returns the primary key for the row just inserted.</param>
        /// <param name="rlsBLLMessage">Returns a BLL Message object containing any messages generated during processing.</param>
        /// <returns>Returns true if successful, otherwise false</returns>
        public bool InsertRow(dstBillingRate.tblBillingRateRow vdrBillingRate, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Set default value for return
            bool blnSucess = true;
            clsDALBillingRate objDALBillingRate = new clsDALBillingRate();
            // Validation always runs before the DAL is reached, so a row that fails it is never
            // written.
            clsBillingRateValidate objBillingRateValidate = new clsBillingRateValidate();
            try
            {
                //Validation will add BLL messages to rlsBLLMessage if it is invalid.
                if (objBillingRateValidate.ValidateBillingRate(vdrBillingRate, ref rlsBLLMessage) == true)
                {
                    // Only the row that passed validation reaches the DAL, and only this path
                    // passes rintPKRowJustInserted on.
                    blnSucess = objDALBillingRate.InsertRow(vdrBillingRate, ref rintPKRowJustInserted);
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
        /// <param name="vdrBillingRate">Passes a data row containing the new data to insert.</param>
        /// <param name="rintPKRowJustInserted">Returns the primary key for the row just inserted.</param>
        /// <param name="rlsBLLMessage">Returns a BLL Message object containing any messages generated during processing.</param>
        /// <param name="rcnn">Requires database connection to be passed in for inclusion in transaction.</param>
        /// <param name="rtrn">Transaction to include the database exection within.</param>
        /// <returns>Returns true if successful, otherwise false</returns>
        public bool InsertRow(dstBillingRate.tblBillingRateRow vdrBillingRate, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {

            bool blnSucess = true;
            clsDALBillingRate objDALBillingRate = new clsDALBillingRate();
            // Same order as the plain InsertRow: validate first, then write inside the caller's
            // transaction.
            clsBillingRateValidate objBillingRateValidate = new clsBillingRateValidate();
            try
            {
                //Validation will add BLL messages to rlsBLLMessage if it is invalid.
                if (objBillingRateValidate.ValidateBillingRate(vdrBillingRate, ref rlsBLLMessage) == true)
                {
                    // The connection and transaction are only passed through; this method neither
                    // commits nor rolls back, so the caller owns both and must end the
                    // transaction.
                    blnSucess = objDALBillingRate.InsertRow(vdrBillingRate, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
        /// <param name="vdrBillingRate">Passes a data row containing the data to update.</param>
        /// <param name="rlsBLLMessage">Returns a BLL Message object containing any messages generated during processing.</param> 
        /// <returns>Returns true if successful, otherwise false</returns>
        public bool UpdateRow(dstBillingRate.tblBillingRateRow vdrBillingRate, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Set default value for return
            bool blnSucess = true;
            clsDALBillingRate objDALBillingRate = new clsDALBillingRate();
            // Validation runs before the update, so an invalid row never reaches the DAL.
            clsBillingRateValidate objBillingRateValidate = new clsBillingRateValidate();
            try
            {
                //Validation will add BLL messages to rlsBLLMessage if it is invalid.
                if (objBillingRateValidate.ValidateBillingRate(vdrBillingRate, ref rlsBLLMessage) == true)
                {
                    blnSucess = objDALBillingRate.UpdateRow(vdrBillingRate);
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
        /// <param name="vdrBillingRate">Passes a data row containing the data to update.</param>
        /// <param name="rlsBLLMessage">Returns a BLL Message object containing any messages generated during processing.</param> 
        /// <param name="rcnn">Requires database connection to be passed in for inclusion in transaction.</param>
        /// <param name="rtrn">Transaction to include the database exection within.</param>
        /// <returns>Returns true if successful, otherwise false</returns>
        public bool UpdateRow(dstBillingRate.tblBillingRateRow vdrBillingRate, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Set default value for return
            bool blnSucess = true;
            clsDALBillingRate objDALBillingRate = new clsDALBillingRate();
            clsBillingRateValidate objBillingRateValidate = new clsBillingRateValidate();
            try
            {
                //Validation will add BLL messages to rlsBLLMessage if it is invalid.
                if (objBillingRateValidate.ValidateBillingRate(vdrBillingRate, ref rlsBLLMessage) == true)
                {
                    // The update joins the caller's transaction; commit and rollback stay with the
                    // caller.
                    blnSucess = objDALBillingRate.UpdateRow(vdrBillingRate, ref rcnn, ref rtrn);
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
        /// <param name="vdrBillingRate">Passes a data row containing the data to save.</param>
        /// <param name="rintPKRowJustInserted">Returns the primary key for the row just inserted.</param>
        /// <param name="rlsBLLMessage">Returns a BLL Message object containing any messages generated during processing.</param> 
        /// <returns>Returns true if successful, otherwise false</returns>
        public bool SaveRow(dstBillingRate.tblBillingRateRow vdrBillingRate, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Set default value for return
            bool blnSucess = true;
            clsDALBillingRate objDALBillingRate = new clsDALBillingRate();

            try
            {
                // A key above zero means the row already exists and is updated; zero or a negative
                // key sends it to insert.
                if (vdrBillingRate.lngPKBillingRate > 0)
                {
                    // This path calls the DAL directly without the validation step used by
                    // UpdateRow, and adds nothing to rlsBLLMessage.
                    blnSucess = objDALBillingRate.UpdateRow(vdrBillingRate);
                }
                else
                {
                    // Only the insert path passes rintPKRowJustInserted on; after an update it
                    // keeps the value the caller passed in.
                    blnSucess = objDALBillingRate.InsertRow(vdrBillingRate, ref rintPKRowJustInserted);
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
        /// <param name="vdrBillingRate">Passes a data row containing the data to save.</param>
        /// <param name="rintPKRowJustInserted">Returns the primary key for the row just inserted.</param>
        /// <param name="rlsBLLMessage">Returns a BLL Message object containing any messages generated during processing.</param> 
        /// <param name="rcnn">Requires database connection to be passed in for inclusion in transaction.</param>
        /// <param name="rtrn">Transaction to include the database exection within.</param>
        /// <returns>Returns true if successful, otherwise false</returns>
        public bool SaveRow(dstBillingRate.tblBillingRateRow vdrBillingRate, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Set default value for return
            bool blnSucess = true;
            clsDALBillingRate objDALBillingRate = new clsDALBillingRate();

            try
            {
                // A key above zero picks update, anything else picks insert, as in the plain
                // SaveRow.
                if (vdrBillingRate.lngPKBillingRate > 0)
                {
                    // No validation runs here, and the caller's connection and transaction are
                    // only passed through.
                    blnSucess = objDALBillingRate.UpdateRow(vdrBillingRate, ref rcnn, ref rtrn);
                }
                else
                {
                    // The new key comes back through rintPKRowJustInserted; the caller still has
                    // to commit.
                    blnSucess = objDALBillingRate.InsertRow(vdrBillingRate, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
        /// Calls the DAL select rows method that selects multiple rows filtered on the FKCustomer foreign key field.
        /// </summary>
        /// <param name="vintFK">Specifies the FKCustomer foreign field as the select criteria.</param>
        /// <param name="rdtBillingRate">Populated data table for the data returned in the select query.</param>
        /// <returns>Returns true if successful, otherwise false</returns>
        public bool GetRowsByFKCustomer(int vintFK, ref dstBillingRate.tblBillingRateDataTable rdtBillingRate)
        {

            bool blnSucess = true;
            clsDALBillingRate objDALBillingRate = new clsDALBillingRate();

            try
            {
                // Only rows whose FKCustomer matches vintFK are loaded into the caller's table.
                blnSucess = objDALBillingRate.SelectByFKCustomer(vintFK, ref rdtBillingRate);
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
        /// Calls the DAL delete rows method that deletes multiple rows filtered on the FKCustomer foreign key field.
        /// </summary>
        /// <param name="vintFK">Specifies the FKCustomer foreign field as the delete criteria.</param>
        /// <returns>Returns true if successful, otherwise false</returns>
        public bool DeleteRowsByFKCustomer(int vintFK)
        {
            // Set default value for return
            bool blnSucess = true;
            clsDALBillingRate objDALBillingRate = new clsDALBillingRate();

            try
            {
                // Every billing rate row of that customer is removed in one call.
                blnSucess = objDALBillingRate.DeleteByFKCustomer(vintFK);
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
