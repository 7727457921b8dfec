using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using BELNETIX;
using DraleRix;

///<summary>
///Purpose: Provide Business Logic Layer for the PensionExportField Table.
///</summary>

namespace CALDATIX
{
    /// <summary>
    /// Same pattern as the other table classes: validated insert and update, and an unvalidated
    /// save chosen by the key.
    /// </summary>
    public class clsPensionExportField
    {
        ///<summary>
        ///Purpose: Get the PensionExportField Table Row Data.
        ///</summary>
        ///<param name="vintPK">
        ///Primary Key Value used to retrieve a Row from the PensionExportField Table.
        ///</param>
        ///<param name="rdtPensionExportField">
        ///A data table to hold the data for the row.
        ///</param>
        public bool GetPensionExportFieldRow(int vintPK, ref dstPensionExportField.tblPensionExportFieldDataTable rdtPensionExportField)
        {
            bool success = true;
            clsDALPensionExportField clsDALPensionExportField = new clsDALPensionExportField();

            try
            {
                success = clsDALPensionExportField.SelectRow(vintPK, ref rdtPensionExportField);
            }
            catch (SqlException ex)
            {
                success = false;
                throw ex;
            }
            catch (Exception ex)
            {
                success = false;
                throw ex;
            } //end try

            return success;

        }//GetPensionExportField

        ///<summary>
        ///Purpose: Creates a list of rows in the PensionExportField Table.
        ///</summary>
        ///<param name="rdtPensionExportField">
        ///A data table that will hold the data for the tbl on return - All Rows.
        ///</param>
        public bool GetPensionExportFieldRows(ref dstPensionExportField.tblPensionExportFieldDataTable rdtPensionExportField)
        {
            bool success = true;
            clsDALPensionExportField clsDALPensionExportField = new clsDALPensionExportField();

            try
            {
                success = clsDALPensionExportField.SelectRows(ref rdtPensionExportField);
            }
            catch (SqlException ex)
            {
                success = false;
                throw ex;
            }
            catch (Exception ex)
            {
                success = false;
                throw ex;
            } //end try

            return success;

        }//end GetPensionExportFieldRows

        ///<summary>
        ///Purpose: Deletes a Row From the PensionExportField Table.
        ///</summary>
        ///<param name="vintPK">
        ///Primary Key Value used to delete a Row from the PensionExportField Table.
        ///</param>
        public bool DeletePensionExportFieldRow(int vintPK)
        {
            bool success = true;
            clsDALPensionExportField clsDALPensionExportField = new clsDALPensionExportField();

            try
            {
                success = clsDALPensionExportField.DeleteRow(vintPK);
            }
            catch (SqlException ex)
            {
                success = false;
                throw ex;
            }
            catch (Exception ex)
            {
                success = false;
                throw ex;
            } //end try

            return success;

        }//DeleteRow

        ///<summary>
        ///Purpose: Deletes All Rows in the PensionExportField Table.
        ///</summary>
        public bool DeletePensionExportFieldRows()
        {
            bool success = true;
            clsDALPensionExportField clsDALPensionExportField = new clsDALPensionExportField();

            try
            {
                // This removes every row in the PensionExportField table.
                success = clsDALPensionExportField.DeleteRows();
            }
            catch (SqlException ex)
            {
                success = false;
                throw ex;
            }
            catch (Exception ex)
            {
                success = false;
                throw ex;
            } //end try

            return success;

        }//end DeletePensionExportFieldRows

        ///<summary>
        ///Purpose: Inserts a Row Into the PensionExportField Table.
        ///</summary>
        ///<param name="vdrPensionExportField">
        ///A data row that holds the data for the row to be inserted.
        ///</param>
        ///<param name="rintPKRowJustInserted">
        ///Primary Key Value that is the PK of the row just inserted.
        ///</param>
        ///<param name="rlsBLLMessage">
        ///A list that contains error messages.
        ///</param>
        public bool InsertRow(dstPensionExportField.tblPensionExportFieldRow vdrPensionExportField, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool success = true;
            clsDALPensionExportField clsDALPensionExportField = new clsDALPensionExportField();
            clsPensionExportFieldValidate clsPensionExportFieldValidate = new clsPensionExportFieldValidate();

            try
            {
                // Validation fails when rlsBLLMessage already has entries, so the insert is
                // skipped and false is returned.
                if (clsPensionExportFieldValidate.ValidatePensionExportField(vdrPensionExportField, ref rlsBLLMessage))
                {
                    success = clsDALPensionExportField.InsertRow(vdrPensionExportField, ref rintPKRowJustInserted);
                }
                else
                {
                    success = false;
                }
            }
            catch (SqlException ex)
            {
                success = false;
                throw ex;
            }
            catch (Exception ex)
            {
                success = false;
                throw ex;
            } //end try

            return success;

        }  //InsertRow

        ///<summary>
        ///Purpose: Inserts a Row Into the PensionExportField Table Using an Open Connection and Transaction.
        ///</summary>
        ///<param name="vdrPensionExportField">
        ///A data row that holds the data for the row to be inserted.
        ///</param>
        ///<param name="rintPKRowJustInserted">
        ///Primary Key Value that is the PK of the row just inserted.
        ///</param>
        ///<param name="rlsBLLMessage">
        ///A list that contains error messages.
        ///</param>
        ///<param name="rcnn">
        ///An existing connection to use for the operation.
        ///</param>
        ///<param name="rtrn">
        ///An existing transaction to use for tha operation.
        ///</param>
        public bool InsertRow(dstPensionExportField.tblPensionExportFieldRow vdrPensionExportField, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool success = true;
            clsDALPensionExportField clsDALPensionExportField = new clsDALPensionExportField();
            clsPensionExportFieldValidate clsPensionExportFieldValidate = new clsPensionExportFieldValidate();

            try
            {
                // A validation failure writes nothing, and the caller still decides on commit or
                // rollback.
                if (clsPensionExportFieldValidate.ValidatePensionExportField(vdrPensionExportField, ref rlsBLLMessage))
                {
                    success = clsDALPensionExportField.InsertRow(vdrPensionExportField, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    success = false;
                }
            }
            catch (SqlException ex)
            {
                success = false;
                throw ex;
            }
            catch (Exception ex)
            {
                success = false;
                throw ex;
            } //end try

            return success;

        }  //InsertRow

        ///<summary>
        ///Purpose: Updates a Row in the PensionExportField Table.
        ///</summary>
        ///<param name="vdrPensionExportField">
        ///A data row that holds the data for the row to be updated.
        ///</param>
        ///<param name="rlsBLLMessage">
        ///A list that contains error messages.
        ///</param>
        public bool UpdateRow(dstPensionExportField.tblPensionExportFieldRow vdrPensionExportField, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool success = true;
            clsDALPensionExportField clsDALPensionExportField = new clsDALPensionExportField();
            clsPensionExportFieldValidate clsPensionExportFieldValidate = new clsPensionExportFieldValidate();

            try
            {
                // The update is refused when the message list is not empty.
                if (clsPensionExportFieldValidate.ValidatePensionExportField(vdrPensionExportField, ref rlsBLLMessage))
                {
                    success = clsDALPensionExportField.UpdateRow(vdrPensionExportField);
                }
                else
                {
                    success = false;
                }

            }
            catch (SqlException ex)
            {
                success = false;
                throw ex;
            }
            catch (Exception ex)
            {
                success = false;
                throw ex;
            } //end try

            return success;

        }  //UpdateRow

        ///<summary>
        ///Purpose: Updates a Row in the PensionExportField Table Using an Open Connection and Transaction.
        ///</summary>
        ///<param name="vdrPensionExportField">
        ///A data row that holds the data for the row to be updated.
        ///</param>
        ///<param name="rlsBLLMessage">
        ///A list that contains error messages.
        ///</param>
        ///<param name="rcnn">
        ///An existing connection to use for the operation.
        ///</param>
        ///<param name="rtrn">
        ///An existing transaction to use for tha operation.
        ///</param>
        public bool UpdateRow(dstPensionExportField.tblPensionExportFieldRow vdrPensionExportField, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool success = true;
            clsDALPensionExportField clsDALPensionExportField = new clsDALPensionExportField();
            clsPensionExportFieldValidate clsPensionExportFieldValidate = new clsPensionExportFieldValidate();

            try
            {
                // The caller keeps ownership of rcnn and rtrn.
                if (clsPensionExportFieldValidate.ValidatePensionExportField(vdrPensionExportField, ref rlsBLLMessage))
                {
                    success = clsDALPensionExportField.UpdateRow(vdrPensionExportField, ref rcnn, ref rtrn);
                }
                else
                {
                    success = false;
                }
            }
            catch (SqlException ex)
            {
                success = false;
                throw ex;
            }
            catch (Exception ex)
            {
                success = false;
                throw ex;
            } //end try

            return success;

        }  //UpdateRow

        ///<summary>
        ///Purpose: Save a Row in the PensionExportField Table, using Insert or Update Depending on the PK.
        ///</summary>
        ///<param name="vdrPensionExportField">
        ///A data row that holds the data for the row to be updated.
        ///</param>
        ///<param name="rlsBLLMessage">
        ///A list that contains error messages.
        ///</param>
        public bool SaveRow(dstPensionExportField.tblPensionExportFieldRow vdrPensionExportField, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool success = true;
            clsDALPensionExportField clsDALPensionExportField = new clsDALPensionExportField();

            try
            {
                // A key above zero updates, zero or below inserts; no validation runs on this
                // path.
                if (vdrPensionExportField.lngPKPensionExportField > 0)
                {
                    success = clsDALPensionExportField.UpdateRow(vdrPensionExportField);
                }
                else
                {
                    // rintPKRowJustInserted is only set on this insert path.
                    success = clsDALPensionExportField.InsertRow(vdrPensionExportField, ref rintPKRowJustInserted);
                } //end if     
            }
            catch (SqlException ex)
            {
                success = false;
                throw ex;
            }
            catch (Exception ex)
            {
                success = false;
                throw ex;
            } //end try

            return success;

        }  //SaveRow

        ///<summary>
        ///Purpose: Save a Row in the PensionExportField Table, using Insert or Update Depending on the PK.
        ///</summary>
        ///<param name="vdrPensionExportField">
        ///A data row that holds the data for the row to be updated.
        ///</param>
        ///<param name="rlsBLLMessage">
        ///A list that contains error messages.
        ///</param>
        ///<param name="rcnn">
        ///An existing connection to use for the operation.
        ///</param>
        ///<param name="rtrn">
        ///An existing transaction to use for tha operation.
        ///</param>
        public bool SaveRow(dstPensionExportField.tblPensionExportFieldRow vdrPensionExportField, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, 
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool success = true;
            clsDALPensionExportField clsDALPensionExportField = new clsDALPensionExportField();

            try
            {
                // The same key rule applies inside the caller's connection and transaction.
                if (vdrPensionExportField.lngPKPensionExportField > 0)
                {
                    success = clsDALPensionExportField.UpdateRow(vdrPensionExportField, ref rcnn, ref rtrn);
                }
                else
                {
                    success = clsDALPensionExportField.InsertRow(vdrPensionExportField, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                } //end if       
            }
            catch (SqlException ex)
            {
                success = false;
                throw ex;
            }
            catch (Exception ex)
            {
                success = false;
                throw ex;
            } //end try

            return success;

        }  //SaveRow

    }//end class   

}//end namespace
