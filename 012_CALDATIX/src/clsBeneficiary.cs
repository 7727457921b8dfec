using System;
using System.Collections.Generic;

using BELNETIX;

namespace CALDATIX

{
    public class clsBeneficiary
    {
        /// -------------------------------------------------------------------------------------
        /// <summary>
        /// get one row by PK (e.g. if you want to display the row in a form)
        /// no error checking is needed, because this function does not allow users to enter data
        /// </summary>
        /// -------------------------------------------------------------------------------------
        public bool GetBeneficiaryRow(int vintPK, ref dstBeneficiary.tblBeneficiaryDataTable rdtBeneficiary)
        {
            // blnSuccessful holds the DAL result. On an exception the method rethrows, so false is
            // never returned from the catch blocks; false only means the DAL reported failure.
            bool blnSuccessful = true;
            clsDALBeneficiary oDALBeneficiary = new clsDALBeneficiary();
            //populate a datatable with the row that will be displayed in the form

            try
            {
                // The row is written into the caller's table through the ref parameter, so pass an
                // instance of the typed table.
                blnSuccessful = oDALBeneficiary.SelectRow(vintPK, ref rdtBeneficiary);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            catch (Exception ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            return blnSuccessful;
        }


        /// -------------------------------------------------------------------------------------
        /// <summary>
        /// return a datatable with all rows (e.g. if you want to populate a list with
        /// all rows in the table). no error checking is needed, because this
        /// function does not allow users to enter data
        /// </summary>
        /// <param name="rdtBeneficiary">the datatable that is returned with all rows</param>
        /// -------------------------------------------------------------------------------------

        public bool GetBeneficiaryRows(ref dstBeneficiary.tblBeneficiaryDataTable rdtBeneficiary)
        {
            bool blnSuccessful = true;
            clsDALBeneficiary oDALBeneficiary = new clsDALBeneficiary();

            try
            {
                // Fills the caller's table with every beneficiary row.
                blnSuccessful = oDALBeneficiary.SelectRows(ref rdtBeneficiary);

            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            catch (Exception ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            return blnSuccessful;
        }


        /// -------------------------------------------------------------------------------------
        /// <summary>
        /// delete a row by PK (no cascade delete!!!)
        /// </summary>
        /// -------------------------------------------------------------------------------------
        public bool DeleteBeneficiaryRow(int vintPK)
        {
            //no business rule validations are required, because the form displays
            //a confirmation before calling this function
            //(always make the user manually confirm a delete operation)
            bool blnSuccessful = true;
            clsDALBeneficiary oDALBeneficiary = new clsDALBeneficiary();

            try
            {
                // Deletes only this row; dependent rows are not removed here. Callers confirm with
                // the user before calling.
                blnSuccessful = oDALBeneficiary.DeleteRow(vintPK);

            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            catch (Exception ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            return blnSuccessful;
        }


        /// -----------------------------------------------------------------------------
        /// <summary>
        //Use this function ONLY !!! when you want to delete ALL rows.
        /// </summary>
        /// -----------------------------------------------------------------------------
        public bool DeleteBeneficiaryRows()
        {
            //no business rule validations are required, because the form displays
            //a confirmation before calling this function
            //(always make the user manually confirm a delete operation)
            bool blnSuccessful = true;
            clsDALBeneficiary oDALBeneficiary = new clsDALBeneficiary();

            try
            {
                // Removes every beneficiary row, so call it only when the whole table is meant to
                // be emptied.
                blnSuccessful = oDALBeneficiary.DeleteRows();
            }

            catch (System.Data.SqlClient.SqlException ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            catch (Exception ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            return blnSuccessful;
        }


        /// -------------------------------------------------------------------------------------
        /// <summary>
        /// insert a row into the database
        /// </summary>
        /// -------------------------------------------------------------------------------------
        public bool InsertRow(dstBeneficiary.tblBeneficiaryRow vdrBeneficiary, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccessful = true;
            clsDALBeneficiary oDALBeneficiary = new clsDALBeneficiary();
            clsBeneficiaryValidate oBeneficiaryValidate = new clsBeneficiaryValidate();

            try
            {
                // If validation fails, false is returned and the DAL is never called, so no row is
                // written and the messages explain why.
                if (oBeneficiaryValidate.ValidateBeneficiary(vdrBeneficiary, ref rlsBLLMessage))
                {
                    //call dal insert function only if all validations are met (no errors were found)
                    blnSuccessful = oDALBeneficiary.InsertRow(vdrBeneficiary, ref rintPKRowJustInserted);
                }
                else
                {
                    //no call to dal when errors occur
                    blnSuccessful = false;
                }
            }

            catch (System.Data.SqlClient.SqlException ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            catch (Exception ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            return blnSuccessful;
        }

        /// <summary>
        /// Transactional overload of InsertRow. The caller opens rcnn and rtrn and must commit or
        /// roll back. A validation failure returns false without touching the database, so the
        /// caller should check the result before committing.
        /// </summary>
        public bool InsertRow(dstBeneficiary.tblBeneficiaryRow vdrBeneficiary, ref int rintPKRowJustInserted
                                            , ref List<clsBLLMessage> rlsBLLMessage
                                                , ref System.Data.SqlClient.SqlConnection rcnn
                                                    , ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnSuccessful = true;
            clsDALBeneficiary oDALBeneficiary = new clsDALBeneficiary();
            clsBeneficiaryValidate oBeneficiaryValidate = new clsBeneficiaryValidate();

            try
            {
                // Validation messages are appended to the caller's list. If a validation failure
                // and a DAL error should be told apart, inspect that list when false comes back.
                if (oBeneficiaryValidate.ValidateBeneficiary(vdrBeneficiary, ref rlsBLLMessage))
                {
                    //call dal insert function only if all validations are met (no errors were found)
                    blnSuccessful = oDALBeneficiary.InsertRow(vdrBeneficiary, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    //no call to dal when errors occur
                    blnSuccessful = false;
                }
            }

            catch (System.Data.SqlClient.SqlException ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            catch (Exception ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            return blnSuccessful;
        }


        /// -------------------------------------------------------------------------------------
        /// <summary>
        /// update a row 
        /// </summary>
        /// -------------------------------------------------------------------------------------
        public bool UpdateRow(dstBeneficiary.tblBeneficiaryRow vdrBeneficiary, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccessful = true;
            clsDALBeneficiary oDALBeneficiary = new clsDALBeneficiary();
            clsBeneficiaryValidate oBeneficiaryValidate = new clsBeneficiaryValidate();

            try
            {
                //check all business rule validations since an update is performed
                if (oBeneficiaryValidate.ValidateBeneficiary(vdrBeneficiary, ref rlsBLLMessage))
                {
                    //call dal update function only if all validations are met (no errors were found)
                    blnSuccessful = oDALBeneficiary.UpdateRow(vdrBeneficiary);
                }
                else
                {
                    //no call to dal when errors occur
                    blnSuccessful = false;
                }
            }

            catch (System.Data.SqlClient.SqlException ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            catch (Exception ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            return blnSuccessful;
        }

        /// <summary>
        /// Transactional overload of UpdateRow. Commit and rollback stay with the caller, as in the
        /// InsertRow overload.
        /// </summary>
        public bool UpdateRow(dstBeneficiary.tblBeneficiaryRow vdrBeneficiary, ref List<clsBLLMessage> rlsBLLMessage
                                                        , ref System.Data.SqlClient.SqlConnection rcnn
                                                            , ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnSuccessful = true;
            clsDALBeneficiary oDALBeneficiary = new clsDALBeneficiary();
            clsBeneficiaryValidate oBeneficiaryValidate = new clsBeneficiaryValidate();

            try
            {
                //check all business rule validations since an update is performed
                if (oBeneficiaryValidate.ValidateBeneficiary(vdrBeneficiary, ref rlsBLLMessage))
                {
                    //call dal update function only if all validations are met (no errors were found)
                    blnSuccessful = oDALBeneficiary.UpdateRow(vdrBeneficiary, ref rcnn, ref rtrn);
                }
                else
                {
                    //no call to dal when errors occur
                    blnSuccessful = false;
                }
            }

            catch (System.Data.SqlClient.SqlException ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            catch (Exception ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            return blnSuccessful;
        }


        /// -----------------------------------------------------------------------------
        /// <summary>
        /// if the PK column is > 0, then UPDATE row
        /// otherwise INSERT a new row.
        /// </summary>
        /// -----------------------------------------------------------------------------
        public bool SaveRow(dstBeneficiary.tblBeneficiaryRow vdrBeneficiary, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Unlike InsertRow and UpdateRow, SaveRow runs no clsBeneficiaryValidate check. The
            // row goes to the DAL as given, and rlsBLLMessage is neither read nor filled.
            bool blnSuccessful = true;
            clsDALBeneficiary oDALBeneficiary = new clsDALBeneficiary();

            try
            {
                //if the datarow has a value > 0 in the PK column, then call a function that updates the database
                if (vdrBeneficiary.lngPKBeneficiary > 0)
                {
                    //this is an update (PK value already exists) so call DAL update function
                    blnSuccessful = oDALBeneficiary.UpdateRow(vdrBeneficiary);
                }
                else //otherwise call a function that inserts into the database
                {
                    //this is an insert (PK value didn't exist before)) so call DAL insert function
                    blnSuccessful = oDALBeneficiary.InsertRow(vdrBeneficiary, ref rintPKRowJustInserted);
                }
            }

            catch (System.Data.SqlClient.SqlException ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            catch (Exception ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            return blnSuccessful;
        }

        /// <summary>
        /// Same as SaveRow, but the DAL call runs on the caller's connection and transaction. This
        /// method never commits, rolls back or closes them; the caller owns both and decides the
        /// outcome, including after an exception.
        /// </summary>
        public bool SaveRow(dstBeneficiary.tblBeneficiaryRow vdrBeneficiary, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage
                                                                , ref System.Data.SqlClient.SqlConnection rcnn
                                                                    , ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            // No validation runs on this path either, so messages are never added to
            // rlsBLLMessage.
            bool blnSuccessful = true;
            clsDALBeneficiary oDALBeneficiary = new clsDALBeneficiary();

            try
            {
                //if the datarow has a value > 0 in the PK column, then call a function that updates the database
                if (vdrBeneficiary.lngPKBeneficiary > 0)
                {
                    //this is an update (PK value already exists) so call DAL update function
                    blnSuccessful = oDALBeneficiary.UpdateRow(vdrBeneficiary, ref rcnn, ref rtrn);
                }
                else //otherwise call a function that inserts into the database
                {
                    //this is an insert (PK value didn't exist before)) so call DAL insert function
                    blnSuccessful = oDALBeneficiary.InsertRow(vdrBeneficiary, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }

            catch (System.Data.SqlClient.SqlException ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            catch (Exception ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            return blnSuccessful;
        }


        /// -------------------------------------------------------------------------------------
        /// <summary>
        /// get rows all rows with FK = user's choice (used when a user wants to delete a parent row)
        /// </summary>
        /// -------------------------------------------------------------------------------------
        public bool GetRowsByFKBankAccount(int vintFK, ref dstBeneficiary.tblBeneficiaryDataTable rdtBeneficiary)
        {
            bool blnSuccessful = true;
            clsDALBeneficiary oDALBeneficiary = new clsDALBeneficiary();

            try
            {
                // Used before a bank account is deleted, to find the beneficiaries that still
                // point at it.
                blnSuccessful = oDALBeneficiary.SelectByFKBankAccount(vintFK, ref rdtBeneficiary);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            catch (Exception ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            return blnSuccessful;
        }
        /// -------------------------------------------------------------------------------------
        /// <summary>
        /// get rows all rows with FK = user's choice (used when a user wants to delete a parent row)
        /// </summary>
        /// -------------------------------------------------------------------------------------
        public bool GetRowsByFKBeneficiaryType(int vintFK, ref dstBeneficiary.tblBeneficiaryDataTable rdtBeneficiary)
        {
            bool blnSuccessful = true;
            clsDALBeneficiary oDALBeneficiary = new clsDALBeneficiary();

            try
            {
                // Used before a beneficiary type is deleted, to find the rows that still reference
                // it.
                blnSuccessful = oDALBeneficiary.SelectByFKBeneficiaryType(vintFK, ref rdtBeneficiary);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            catch (Exception ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            return blnSuccessful;
        }

        /// -------------------------------------------------------------------------------------
        /// <summary>
        /// delete rows with FK = user's choice
        /// (in the dal these rows are deleted no matter how many rows will be deleted (this is true cascade delete)
        /// </summary>
        /// -------------------------------------------------------------------------------------
        public bool DeleteRowsByFKBankAccount(int vintFK)
        {
            bool blnSuccessful = true;
            clsDALBeneficiary oDALBeneficiary = new clsDALBeneficiary();

            try
            {
                // Every beneficiary linked to this bank account is deleted, however many there
                // are.
                blnSuccessful = oDALBeneficiary.DeleteByFKBankAccount(vintFK);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            catch (Exception ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            return blnSuccessful;
        }

        /// -------------------------------------------------------------------------------------
        /// <summary>
        /// delete rows with FK = user's choice
        /// (in the dal these rows are deleted no matter how many rows will be deleted (this is true cascade delete)
        /// </summary>
        /// -------------------------------------------------------------------------------------
        public bool DeleteRowsByFKBeneficiaryType(int vintFK)
        {
            bool blnSuccessful = true;
            clsDALBeneficiary oDALBeneficiary = new clsDALBeneficiary();

            try
            {
                // Every beneficiary of this type is deleted, however many there are.
                blnSuccessful = oDALBeneficiary.DeleteByFKBeneficiaryType(vintFK);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            catch (Exception ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            return blnSuccessful;
        }

        /// <summary>
        /// Looks up rows by beneficiary name. The bare throw keeps the original stack trace.
        /// </summary>
        public bool GetBeneficiaryByBeneficiary(string strBeneficiary, ref dstBeneficiary.tblBeneficiaryDataTable rdtBeneficiary)
        {
            bool blnSuccessful = true;
            clsDALBeneficiary oDALBeneficiary = new clsDALBeneficiary();

            try
            {
                blnSuccessful = oDALBeneficiary.SelectBeneficiaryByBeneficiary(strBeneficiary, ref rdtBeneficiary);
            }
            catch (System.Data.SqlClient.SqlException)
            {
                blnSuccessful = false;
                throw;
            }

            catch (Exception)
            {
                blnSuccessful = false;
                throw;
            }

            return blnSuccessful;
        }

        /// <summary>
        /// Looks a beneficiary up by its name and returns its PK, or 0 when the lookup returns
        /// false. A separate clsBeneficiary instance does the lookup; this instance holds no state,
        /// so either one gives the same result.
        /// </summary>
        public int GetBeneficiaryPKByBeneficiaryName(string vstrBeneficiary)
        {
            clsBeneficiary oclsBeneficiary = new clsBeneficiary();
            dstBeneficiary.tblBeneficiaryDataTable odttblBeneficiary = new dstBeneficiary.tblBeneficiaryDataTable();

            try
            {
                // Rows[0] is read whenever the lookup returns true. If several rows match, the PK
                // of the first one is used. If the call returns true with no rows, Rows[0] throws
                // and that exception is rethrown below.
                if (oclsBeneficiary.GetBeneficiaryByBeneficiary(vstrBeneficiary, ref odttblBeneficiary))
                {
                    var ordttblBeneficiaryRow = (dstBeneficiary.tblBeneficiaryRow)odttblBeneficiary.Rows[0];
                    return ordttblBeneficiaryRow.lngPKBeneficiary;
                }
                // 0 is the "not found" value. Callers must not treat 0 as a real key; SaveRow
                // treats a PK of 0 or less as a new row.
                return 0;
            }

            catch (System.Data.SqlClient.SqlException ex)
            {
                throw ex;
            }

            catch (Exception ex)
            {
                throw ex;
            }
        }
        /// <summary>
        /// Fills the table with the beneficiaries found by the pay key. The result reflects the
        /// DAL's success flag.
        /// </summary>
        public bool GetBeneficiaryByPKPay(int vintPKPay, ref dstBeneficiary.tblBeneficiaryDataTable rdtBeneficiary)
        {
            bool blnSuccessful = true;
            clsDALBeneficiary oDALBeneficiary = new clsDALBeneficiary();
            //populate a datatable with the row that will be displayed in the form

            try
            {
                blnSuccessful = oDALBeneficiary.SelectBeneficiaryByPKPay(vintPKPay, ref rdtBeneficiary);
            }
            catch (System.Data.SqlClient.SqlException)
            {
                blnSuccessful = false;
                throw;
            }

            catch (Exception)
            {
                blnSuccessful = false;
                throw;
            }

            return blnSuccessful;
            
        }
    }
}
