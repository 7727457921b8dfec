/*
 * Wraps data access for EmployeeBF rows. Every method constructs a new clsDALEmployeeBF, forwards
 * its arguments and returns the DAL's Boolean, so calls are independent of one another. InsertRow
 * and UpdateRow call clsEmployeeBFValidate first and skip the DAL with a false result when it
 * fails. SaveRow decides between insert and update from the row key without validating. Connection
 * and transaction overloads pass rcnn and rtrn through, so the caller owns the transaction's
 * outcome, and all exceptions propagate after the local flag is cleared.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Windows.Forms;
using BELNETIX;
using DraleRix;

namespace CALDATIX
{
    public class clsEmployeeBF
    {
        #region Basic Function calls (SelectRow, SelectRows, DeleteRow, DeleteRows, InsertRow, UpdateRow, SaveRow)

        #region Basic SelectRow(s)

        /// <summary>
        /// Reads one row by vintPK into the table passed by ref, and the DAL's return value becomes
        /// the result.
        /// </summary>
        public Boolean GetEmployeeBFRow
              (
               int vintPK,
               ref dstEmployeeBF.tblEmployeeBFDataTable rdtEmployeeBF
              )
        {
            Boolean blnSuccessful = true;
            clsDALEmployeeBF dalEmployeeBF = new clsDALEmployeeBF();

            try { blnSuccessful = dalEmployeeBF.SelectRow(vintPK, ref rdtEmployeeBF); }

            catch (SqlException ex) { blnSuccessful = false; throw ex; }
            catch (Exception ex) { blnSuccessful = false; throw ex; }

            return blnSuccessful;
        }

        /// <summary>
        /// Has no key argument, so SelectRows alone decides which rows are placed into
        /// rdtEmployeeBF.
        /// </summary>
        public Boolean GetEmployeeBFRows
              (
               ref dstEmployeeBF.tblEmployeeBFDataTable rdtEmployeeBF
              )
        {
            Boolean blnSuccessful = true;
            clsDALEmployeeBF dalEmployeeBF = new clsDALEmployeeBF();

            try { blnSuccessful = dalEmployeeBF.SelectRows(ref rdtEmployeeBF); }

            catch (SqlException ex) { blnSuccessful = false; throw ex; }
            catch (Exception ex) { blnSuccessful = false; throw ex; }

            return blnSuccessful;
        }

        #endregion

        #region Basic DeleteRow(s)

        /// <summary>
        /// Deletes by primary key without any validation, returning what the DAL reports.
        /// </summary>
        public Boolean DeleteEmployeeBFRow
              (
               int vintPK
              )
        {
            Boolean blnSuccessful = true;
            clsDALEmployeeBF dalEmployeeBF = new clsDALEmployeeBF();

            //Delete the main Database Record
            try { blnSuccessful = dalEmployeeBF.DeleteRow(vintPK); }

            catch (SqlException ex) { blnSuccessful = false; throw ex; }
            catch (Exception ex) { blnSuccessful = false; throw ex; }

            return blnSuccessful;
        }

        /// <summary>
        /// Passes no filter to DeleteRows, leaving the scope of the delete to the DAL.
        /// </summary>
        public Boolean DeleteEmployeeBFRows()
        {
            Boolean blnSuccessful = true;
            clsDALEmployeeBF dalEmployeeBF = new clsDALEmployeeBF();

            try { blnSuccessful = dalEmployeeBF.DeleteRows(); }

            catch (SqlException ex) { blnSuccessful = false; throw ex; }
            catch (Exception ex) { blnSuccessful = false; throw ex; }

            return blnSuccessful;
        }

        #endregion

        #region Basic InsertRow(s)

        /// <summary>
        /// Calls the DAL insert only when ValidateEmployeeBF returns true. On failure the result is
        /// false, nothing is written, and the messages stay in rlsBLLMessage for the caller.
        /// </summary>
        public Boolean InsertRow
              (
               dstEmployeeBF.tblEmployeeBFRow vdrEmployeeBF,
               ref Int32 rintPKRowJustInserted,
               ref List<clsBLLMessage> rlsBLLMessage
              )
        {
            Boolean blnSuccessful = true;
            clsDALEmployeeBF dalEmployeeBF = new clsDALEmployeeBF();
            clsEmployeeBFValidate valEmployeeBF = new clsEmployeeBFValidate();

            try
            {
                //Validate the Data
                if (valEmployeeBF.ValidateEmployeeBF(vdrEmployeeBF, ref rlsBLLMessage))
                {
                    //Insert the main Database Record

                    blnSuccessful = dalEmployeeBF.InsertRow(vdrEmployeeBF, ref rintPKRowJustInserted);
                }
                else { blnSuccessful = false; }
            }

            catch (SqlException ex) { blnSuccessful = false; throw ex; }
            catch (Exception ex) { blnSuccessful = false; throw ex; }

            return blnSuccessful;
        }

        /// <summary>
        /// Uses the same validation gate, with the insert joined to the caller's rcnn and rtrn.
        /// Commit or rollback after a false result or an exception is the caller's job.
        /// </summary>
        public Boolean InsertRow
              (
               dstEmployeeBF.tblEmployeeBFRow vdrEmployeeBF,
               ref Int32 rintPKRowJustInserted,
               ref List<clsBLLMessage> rlsBLLMessage,
               ref SqlConnection rcnn,
               ref SqlTransaction rtrn
              )
        {
            Boolean blnSuccessful = true;
            clsDALEmployeeBF dalEmployeeBF = new clsDALEmployeeBF();
            clsEmployeeBFValidate valEmployeeBF = new clsEmployeeBFValidate();

            try
            {
                //Validate the Data
                if (valEmployeeBF.ValidateEmployeeBF(vdrEmployeeBF, ref rlsBLLMessage))
                {
                    //Insert the main Database Record

                    blnSuccessful = dalEmployeeBF.InsertRow(vdrEmployeeBF, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else { blnSuccessful = false; }
            }

            catch (SqlException ex) { blnSuccessful = false; throw ex; }
            catch (Exception ex) { blnSuccessful = false; throw ex; }

            return blnSuccessful;
        } 

        #endregion

        #region Basic UpdateRow(s)

        /// <summary>
        /// Validates before writing, and a failed check returns false without calling the DAL
        /// update.
        /// </summary>
        public Boolean UpdateRow
              (
               dstEmployeeBF.tblEmployeeBFRow vdrEmployeeBF,
               ref List<clsBLLMessage> rlsBLLMessage
              )
        {
            Boolean blnSuccessful = true;
            clsDALEmployeeBF dalEmployeeBF = new clsDALEmployeeBF();
            clsEmployeeBFValidate valEmployeeBF = new clsEmployeeBFValidate();

            try
            {

                //Validate the Data
                if (valEmployeeBF.ValidateEmployeeBF(vdrEmployeeBF, ref rlsBLLMessage))
                {
                    blnSuccessful = dalEmployeeBF.UpdateRow(vdrEmployeeBF);
                }
                else { blnSuccessful = false; }
            }

            catch (SqlException ex) { blnSuccessful = false; throw ex; }
            catch (Exception ex) { blnSuccessful = false; throw ex; }

            return blnSuccessful;
        }

        /// <summary>
        /// Validates and then updates through the caller's connection and transaction, both passed
        /// by ref.
        /// </summary>
        public Boolean UpdateRow
              (
               dstEmployeeBF.tblEmployeeBFRow vdrEmployeeBF,
               ref List<clsBLLMessage> rlsBLLMessage,
               ref SqlConnection rcnn,
               ref SqlTransaction rtrn
              )
        {
            Boolean blnSuccessful = true;
            clsDALEmployeeBF dalEmployeeBF = new clsDALEmployeeBF();
            clsEmployeeBFValidate valEmployeeBF = new clsEmployeeBFValidate();


            try
            {

                //Validate the Data
                if (valEmployeeBF.ValidateEmployeeBF(vdrEmployeeBF, ref rlsBLLMessage))
                {
                    blnSuccessful = dalEmployeeBF.UpdateRow(vdrEmployeeBF, ref rcnn, ref rtrn);
                }
                else { blnSuccessful = false; }
            }

            catch (SqlException ex) { blnSuccessful = false; throw ex; }
            catch (Exception ex) { blnSuccessful = false; throw ex; }

            return blnSuccessful;
        } 

        #endregion

        #region Basic SaveRow(s) - use this if you dont know if the incoming data is a New (INSERT) or Edit (UPDATE)

        /// <summary>
        /// Uses lngPKEmployeeBF to choose the operation: a key of 3 leads to UpdateRow, while 0 or
        /// below leads to InsertRow. No validator runs, and rlsBLLMessage is left untouched.
        /// </summary>
        public Boolean SaveRow
              (
               dstEmployeeBF.tblEmployeeBFRow vdrEmployeeBF,
               ref Int32 rintPKRowJustInserted,
               ref List<clsBLLMessage> rlsBLLMessage
              )
        {
            Boolean blnSuccessful = true;
            clsDALEmployeeBF dalEmployeeBF = new clsDALEmployeeBF();

            try
            {
                // rintPKRowJustInserted is passed on only in the insert branch. After an update it
                // still holds the caller's original value.
                if (vdrEmployeeBF.lngPKEmployeeBF > 0) { blnSuccessful = dalEmployeeBF.UpdateRow(vdrEmployeeBF); }
                else { blnSuccessful = dalEmployeeBF.InsertRow(vdrEmployeeBF, ref rintPKRowJustInserted); }
            }

            catch (SqlException ex) { blnSuccessful = false; throw ex; }
            catch (Exception ex) { blnSuccessful = false; throw ex; }

            return blnSuccessful;
        }

        /// <summary>
        /// Applies the same key test as the overload above, but both branches use the caller's rcnn
        /// and rtrn and again skip validation.
        /// </summary>
        public Boolean SaveRow
              (
               dstEmployeeBF.tblEmployeeBFRow vdrEmployeeBF,
               ref Int32 rintPKRowJustInserted,
               ref List<clsBLLMessage> rlsBLLMessage,
               ref SqlConnection rcnn,
               ref SqlTransaction rtrn
              )
        {
            Boolean blnSuccessful = true;
            clsDALEmployeeBF dalEmployeeBF = new clsDALEmployeeBF();


            try
            {
                if (vdrEmployeeBF.lngPKEmployeeBF > 0) { blnSuccessful = dalEmployeeBF.UpdateRow(vdrEmployeeBF, ref rcnn, ref rtrn); }
                else { blnSuccessful = dalEmployeeBF.InsertRow(vdrEmployeeBF, ref rintPKRowJustInserted, ref rcnn, ref rtrn); }
            }

            catch (SqlException ex) { blnSuccessful = false; throw ex; }
            catch (Exception ex) { blnSuccessful = false; throw ex; }

            return blnSuccessful;
        } 
        #endregion

        #endregion
        #region SelectRows

        /// <summary>
        /// Returns, into the caller's table, the rows whose foreign key matches vintFK, as selected
        /// by SelectByFKEmployee.
        /// </summary>
        public Boolean GetRowsByFKEmployee
              (
               Int32 vintFK,
               ref dstEmployeeBF.tblEmployeeBFDataTable rdtEmployeeBF)
        {
            Boolean blnSuccessful = true;
            clsDALEmployeeBF dalEmployeeBF = new clsDALEmployeeBF();

            try { blnSuccessful = dalEmployeeBF.SelectByFKEmployee(vintFK, ref rdtEmployeeBF); }

            catch (SqlException ex) { blnSuccessful = false; throw ex; }
            catch (Exception ex) { blnSuccessful = false; throw ex; }

            return blnSuccessful;
        }

        #endregion

        #region DeleteRows

        /// <summary>
        /// Deletes the rows tied to foreign key vintFK through DeleteByFKEmployee. It takes no
        /// connection or transaction arguments and no message list.
        /// </summary>
        public Boolean DeleteRowsByFKEmployee
              (
               Int32 vintFK
              )
        {
            Boolean blnSuccessful = true;
            clsDALEmployeeBF dalEmployeeBF = new clsDALEmployeeBF();

            try { blnSuccessful = dalEmployeeBF.DeleteByFKEmployee(vintFK); }

            catch (SqlException ex) { blnSuccessful = false; throw ex; }
            catch (Exception ex) { blnSuccessful = false; throw ex; }

            // Any exception has already been rethrown by this point, so the value returned is the
            // DAL's own.
            return blnSuccessful;
        }
        #endregion
    }
}
