/*
 * Business-layer front for the PensionExport table over clsDALPensionExport: each method creates a
 * fresh data-access object, forwards its arguments, and returns the flag that call reports. Reads
 * fill a typed DataTable the caller passes by ref, and deletes act by key, by beneficiary foreign
 * key or on all rows. InsertRow and UpdateRow first run clsPensionExportValidate with the caller's
 * message list and reach the data layer only when it returns true, while SaveRow picks insert or
 * update from the row's key without that call. Overloads taking a connection and transaction run
 * the write on objects the caller supplies, and nothing here commits or rolls back. Every catch
 * rethrows, so failures reach the caller as exceptions, not as a false return.
 */
namespace CALDATIX
{
    using System;
    using System.Collections.Generic;
    using System.Data.SqlClient;
    using BELNETIX;
    using CALDATIX;

    /// <summary>
    /// Has no fields, so calls share no state and any method can be called on its own in any order.
    /// </summary>
    public class clsPensionExport
    {

        #region Export

        /// <summary> 
        /// Gets a list of PensionExport by PensionExportDefinition Name.
        /// </summary>
        /// <param name="vstrDefinitionName"></param>
        /// <param name="rdtPensionExport"></param> 		
        public bool GetPensionExportByDefinitionName(string vstrDefinitionName, ref dstPensionExport.tblPensionExportDataTable rdtPensionExport)
        {
            // Starts true, but on normal completion it always holds the data layer's result.
            bool blnReturn = true;
            clsDALPensionExport objDALPensionExport = new clsDALPensionExport();

            try
            {
                // The definition name is passed on unchanged, and the returned flag is the data
                // layer's success value.
                blnReturn = objDALPensionExport.SelectPensionExportByDefinitionName(vstrDefinitionName, ref rdtPensionExport);
            }
            catch (SqlException)
            {
                blnReturn = false;
                // A bare throw passes the SqlException on with its original stack trace, so
                // callers see where in the data layer it failed.
                throw;
            }
            catch (Exception)
            {
                blnReturn = false;
                throw;
            }
            return blnReturn;
        }

        /// <summary> 
        /// Gets a row by the PK of PensionExport
        /// </summary>
        /// <param name="vintPK"></param>
        /// <param name="rdtPensionExport"></param>
        public bool GetPensionExportRow(int vintPK, ref dstPensionExport.tblPensionExportDataTable rdtPensionExport)
        {
            bool blnReturn = true;
            clsDALPensionExport objDALPensionExport = new clsDALPensionExport();
            try
            {
                // rdtPensionExport is passed by ref, so the data layer may fill the caller's table
                // or replace it with another instance.
                blnReturn = objDALPensionExport.SelectRow(vintPK, ref rdtPensionExport);
            }
            catch (SqlException sqlex)
            {
                blnReturn = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }


        /// <summary> 
        /// Gets all rows from the PensionExport table
        /// </summary> 
        /// <param name="rdtPensionExport"></param>
        public bool GetPensionExportRows(ref dstPensionExport.tblPensionExportDataTable rdtPensionExport)
        {
            bool blnReturn = true;
            clsDALPensionExport objDALPensionExport = new clsDALPensionExport();
            try
            {
                // This layer adds no filter, so which rows come back is decided entirely by
                // SelectRows.
                blnReturn = objDALPensionExport.SelectRows(ref rdtPensionExport);
            }
            catch (SqlException sqlex)
            {
                blnReturn = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }


        /// <summary> 
        /// Deletes a row from the PensionExport table by the PK of PensionExport.
        /// </summary>
        /// <param name="vintPK"></param>
        public bool DeletePensionExportRow(int vintPK)
        {
            bool blnReturn = true;
            clsDALPensionExport objDALPensionExport = new clsDALPensionExport();
            try
            {
                // The key is not checked here, so 0 or a negative value is still sent to
                // DeleteRow.
                blnReturn = objDALPensionExport.DeleteRow(vintPK);
            }
            catch (SqlException sqlex)
            {
                blnReturn = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }
        
        /// <summary> 
        /// Deletes all rows from the PensionExport table.
        /// </summary>
        public bool DeletePensionExportRows()
        {
            bool blnReturn = true;
            clsDALPensionExport objDALPensionExport = new clsDALPensionExport();
            try
            {
                // Removes all PensionExport rows with no key, filter or validation at this layer.
                blnReturn = objDALPensionExport.DeleteRows();
            }
            catch (SqlException sqlex)
            {
                blnReturn = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }


        /// <summary> 
        /// Inserts a new row into the PensionExport table.
        /// </summary>
        /// <param name="vdrPensionExport"></param> 
        /// <param name="rintPKRowJustInserted"></param>
        public bool InsertRow(dstPensionExport.tblPensionExportRow vdrPensionExport, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            clsDALPensionExport objDALPensionExport = new clsDALPensionExport();
            // The validator is created per call and gets rlsBLLMessage by ref, so it works on the
            // caller's own list.
            clsPensionExportValidate objBLLPensionExportValidation = new clsPensionExportValidate();

            try
            {
                // If validation returns false, the data layer is not called, the result is false,
                // and rintPKRowJustInserted keeps the value the caller passed in.
                if (objBLLPensionExportValidation.ValidatePensionExport(vdrPensionExport, ref rlsBLLMessage))
                {
                    // rintPKRowJustInserted goes to the data layer by ref, which is how the new
                    // key reaches the caller after a successful insert.
                    blnReturn = objDALPensionExport.InsertRow(vdrPensionExport, ref rintPKRowJustInserted);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException sex)
            {
                blnReturn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary> 
        /// Inserts a new row into the PensionExport table.
        /// </summary>
        /// <param name="vdrPensionExport"></param> 
        /// <param name="rintPKRowJustInserted"></param>
        /// <param name="rcnn"></param>
        /// <param name="rtrn"></param>
        public bool InsertRow(dstPensionExport.tblPensionExportRow vdrPensionExport, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturn = true;
            clsDALPensionExport objDALPensionExport = new clsDALPensionExport();
            clsPensionExportValidate objBLLPensionExportValidation = new clsPensionExportValidate();

            try
            {
                if (objBLLPensionExportValidation.ValidatePensionExport(vdrPensionExport, ref rlsBLLMessage))
                {
                    // rcnn and rtrn are forwarded so the insert runs on the caller's connection
                    // and transaction. This method neither commits nor rolls back, even when it
                    // throws.
                    blnReturn = objDALPensionExport.InsertRow(vdrPensionExport, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    // A failed validation leaves the caller's transaction as it was, and whether
                    // to roll back is left to the caller.
                    blnReturn = false;
                }
            }
            catch (SqlException sex)
            {
                blnReturn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary> 
        /// updates a row in the PensionExport table.
        /// </summary>
        /// <param name="vdrPensionExport"></param> 
        public bool UpdateRow(dstPensionExport.tblPensionExportRow vdrPensionExport, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            clsDALPensionExport objDALPensionExport = new clsDALPensionExport();
            clsPensionExportValidate objBLLPensionExportValidation = new clsPensionExportValidate();

            try
            {
                // Same gate as InsertRow: an invalid row gives false and the data layer is never
                // called.
                if (objBLLPensionExportValidation.ValidatePensionExport(vdrPensionExport, ref rlsBLLMessage))
                {
                    blnReturn = objDALPensionExport.UpdateRow(vdrPensionExport);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException sqlex)
            {
                blnReturn = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }


        /// <summary> 
        /// updates a row in the PensionExport table.
        /// </summary>
        /// <param name="vdrPensionExport"></param> 
        /// <param name="rcnn"></param>
        /// <param name="rtrn"></param>
        public bool UpdateRow(dstPensionExport.tblPensionExportRow vdrPensionExport, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturn = true;
            clsDALPensionExport objDALPensionExport = new clsDALPensionExport();
            clsPensionExportValidate objBLLPensionExportValidation = new clsPensionExportValidate();

            try
            {
                if (objBLLPensionExportValidation.ValidatePensionExport(vdrPensionExport, ref rlsBLLMessage))
                {
                    // Runs the update on the caller's connection and transaction, leaving commit
                    // or rollback to the caller.
                    blnReturn = objDALPensionExport.UpdateRow(vdrPensionExport, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException sqlex)
            {
                blnReturn = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary> 
        /// saves a row in the PensionExport table.
        /// </summary>
        /// <param name="vdrPensionExport"></param> 
        /// <param name="rintPKRowJustInserted"></param>
        public bool SaveRow(dstPensionExport.tblPensionExportRow vdrPensionExport, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            clsDALPensionExport objDALPensionExport = new clsDALPensionExport();

            try
            {
                // A positive key marks an existing row: lngPKPensionExport 17 takes the update
                // path, while 0 or -1 takes the insert path. On the update path
                // rintPKRowJustInserted is not touched, so read it only after an insert.
                if (vdrPensionExport.lngPKPensionExport > 0)
                {
                    // The row goes straight to the data layer with no call to
                    // clsPensionExportValidate, so rlsBLLMessage is neither read nor extended
                    // here.
                    blnReturn = objDALPensionExport.UpdateRow(vdrPensionExport);
                }
                else
                    blnReturn = objDALPensionExport.InsertRow(vdrPensionExport, ref rintPKRowJustInserted);
            }
            catch (SqlException sqlex)
            {
                blnReturn = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }


        /// <summary> 
        /// saves a row in the PensionExport table.
        /// </summary>
        /// <param name="vdrPensionExport"></param> 
        /// <param name="rintPKRowJustInserted"></param>
        /// <param name="rcnn"></param>
        /// <param name="rtrn"></param>
        public bool SaveRow(dstPensionExport.tblPensionExportRow vdrPensionExport, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturn = true;
            clsDALPensionExport objDALPensionExport = new clsDALPensionExport();

            try
            {
                // Same key rule as the other SaveRow: greater than zero updates, anything else
                // inserts. Both paths use the caller's rcnn and rtrn.
                if (vdrPensionExport.lngPKPensionExport > 0)
                {
                    blnReturn = objDALPensionExport.UpdateRow(vdrPensionExport, ref rcnn, ref rtrn);
                }
                else
                    blnReturn = objDALPensionExport.InsertRow(vdrPensionExport, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
            }
            catch (SqlException sqlex)
            {
                blnReturn = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary> 
        /// Gets all rows from the PensionExport table by FKBeneficiary.
        /// </summary> 
        /// <param name="vintFK"></param>
        /// <param name="rdtPensionExport"></param>
        public bool GetRowsByFKBeneficiary(int vintFK, ref dstPensionExport.tblPensionExportDataTable rdtPensionExport)
        {
            bool blnReturn = true;
            clsDALPensionExport objDALPensionExport = new clsDALPensionExport();

            try
            {
                // The foreign key is passed unchanged, and rdtPensionExport receives whatever rows
                // SelectByFKBeneficiary returns for it.
                blnReturn = objDALPensionExport.SelectByFKBeneficiary(vintFK, ref rdtPensionExport);
            }
            catch (SqlException sqlex)
            {
                blnReturn = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary> 
        /// Deletes a rows from the PensionExport table by FKBeneficiary.
        /// </summary> 
        /// <param name="vintFK"></param>
        public bool DeleteRowsByFKBeneficiary(int vintFK)
        {
            bool blnReturn = true;
            clsDALPensionExport objDALPensionExport = new clsDALPensionExport();

            try
            {
                // Removes every row tied to the given beneficiary key in one call, and the result
                // is whatever DeleteByFKBeneficiary reports.
                blnReturn = objDALPensionExport.DeleteByFKBeneficiary(vintFK);
            }
            catch (SqlException sqlex)
            {
                blnReturn = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        #endregion        
    }
}
