using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using BELNETIX;
using DraleRix;

///<summary>
///Purpose: Provide Business Logic Layer for the TaxDistrict Table.
///</summary>

namespace CALDATIX
{
    /// <summary>
    /// Each method creates its own data layer object, so no connection or state is kept between
    /// calls on this class.
    /// </summary>
    public class clsTaxDistrict
    {
        ///<summary>
        ///Purpose: Get the TaxDistrict Table Row Data.
        ///</summary>
        ///<param name="vintPK">
        ///Primary Key Value used to retrieve a Row from the TaxDistrict Table.
        ///</param>
        ///<param name="rdtTaxDistrict">
        ///A data table to hold the data for the row.
        ///</param>
        public bool GetTaxDistrictRow(int vintPK, ref dstTaxDistrict.tblTaxDistrictDataTable rdtTaxDistrict)
        {
            bool success = true;
            clsDALTaxDistrict clsDALTaxDistrict = new clsDALTaxDistrict();

            try
            {
                // The return value is whatever the data layer reports; exceptions are rethrown
                // after success is set to false, so false is only returned when the data layer
                // itself returns false.
                success = clsDALTaxDistrict.SelectRow(vintPK, ref rdtTaxDistrict);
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

        }//GetTaxDistrict

        ///<summary>
        ///Purpose: Creates a list of rows in the TaxDistrict Table.
        ///</summary>
        ///<param name="rdtTaxDistrict">
        ///A data table that will hold the data for the tbl on return - All Rows.
        ///</param>
        public bool GetTaxDistrictRows(ref dstTaxDistrict.tblTaxDistrictDataTable rdtTaxDistrict)
        {
            bool success = true;
            clsDALTaxDistrict clsDALTaxDistrict = new clsDALTaxDistrict();

            try
            {
                success = clsDALTaxDistrict.SelectRows(ref rdtTaxDistrict);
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

        }//end GetTaxDistrictRows

        ///<summary>
        ///Purpose: Deletes a Row From the TaxDistrict Table.
        ///</summary>
        ///<param name="vintPK">
        ///Primary Key Value used to delete a Row from the TaxDistrict Table.
        ///</param>
        public bool DeleteTaxDistrictRow(int vintPK)
        {
            bool success = true;
            clsDALTaxDistrict clsDALTaxDistrict = new clsDALTaxDistrict();

            try
            {
                success = clsDALTaxDistrict.DeleteRow(vintPK);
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
        ///Purpose: Deletes All Rows in the TaxDistrict Table.
        ///</summary>
        public bool DeleteTaxDistrictRows()
        {
            bool success = true;
            clsDALTaxDistrict clsDALTaxDistrict = new clsDALTaxDistrict();

            try
            {
                // This removes every row in the table, with no filter and no validation.
                success = clsDALTaxDistrict.DeleteRows();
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

        }//end DeleteTaxDistrictRows

        ///<summary>
        ///Purpose: Inserts a Row Into the TaxDistrict Table.
        ///</summary>
        ///<param name="vdrTaxDistrict">
        ///A data row that holds the data for the row to be inserted.
        ///</param>
        ///<param name="rintPKRowJustInserted">
        ///Primary Key Value that is the PK of the row just inserted.
        ///</param>
        ///<param name="rlsBLLMessage">
        ///A list that contains error messages.
        ///</param>
        public bool InsertRow(dstTaxDistrict.tblTaxDistrictRow vdrTaxDistrict, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool success = true;
            clsDALTaxDistrict clsDALTaxDistrict = new clsDALTaxDistrict();
            clsTaxDistrictValidate clsTaxDistrictValidate = new clsTaxDistrictValidate();

            try
            {
                // The validator fails when rlsBLLMessage already holds messages, so a caller that
                // reuses a list with earlier messages gets false and no insert.
                if (clsTaxDistrictValidate.ValidateTaxDistrict(vdrTaxDistrict, ref rlsBLLMessage))
                {
                    success = clsDALTaxDistrict.InsertRow(vdrTaxDistrict, ref rintPKRowJustInserted);
                }
                else
                {
                    // A false result with no exception means validation failed; the reasons are in
                    // rlsBLLMessage.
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
        ///Purpose: Inserts a Row Into the TaxDistrict Table Using an Open Connection and Transaction.
        ///</summary>
        ///<param name="vdrTaxDistrict">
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
        public bool InsertRow(dstTaxDistrict.tblTaxDistrictRow vdrTaxDistrict, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool success = true;
            clsDALTaxDistrict clsDALTaxDistrict = new clsDALTaxDistrict();
            clsTaxDistrictValidate clsTaxDistrictValidate = new clsTaxDistrictValidate();

            try
            {
                // The caller owns rcnn and rtrn; on a validation failure nothing is written and
                // the transaction is left for the caller to commit or roll back.
                if (clsTaxDistrictValidate.ValidateTaxDistrict(vdrTaxDistrict, ref rlsBLLMessage))
                {
                    success = clsDALTaxDistrict.InsertRow(vdrTaxDistrict, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
        ///Purpose: Updates a Row in the TaxDistrict Table.
        ///</summary>
        ///<param name="vdrTaxDistrict">
        ///A data row that holds the data for the row to be updated.
        ///</param>
        ///<param name="rlsBLLMessage">
        ///A list that contains error messages.
        ///</param>
        public bool UpdateRow(dstTaxDistrict.tblTaxDistrictRow vdrTaxDistrict, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool success = true;
            clsDALTaxDistrict clsDALTaxDistrict = new clsDALTaxDistrict();
            clsTaxDistrictValidate clsTaxDistrictValidate = new clsTaxDistrictValidate();

            try
            {
                // An update is refused in the same way as an insert when the message list is not
                // empty.
                if (clsTaxDistrictValidate.ValidateTaxDistrict(vdrTaxDistrict, ref rlsBLLMessage))
                {
                    success = clsDALTaxDistrict.UpdateRow(vdrTaxDistrict);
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
        ///Purpose: Updates a Row in the TaxDistrict Table Using an Open Connection and Transaction.
        ///</summary>
        ///<param name="vdrTaxDistrict">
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
        public bool UpdateRow(dstTaxDistrict.tblTaxDistrictRow vdrTaxDistrict, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool success = true;
            clsDALTaxDistrict clsDALTaxDistrict = new clsDALTaxDistrict();
            clsTaxDistrictValidate clsTaxDistrictValidate = new clsTaxDistrictValidate();

            try
            {
                // The caller keeps ownership of the connection and transaction and decides on
                // commit or rollback.
                if (clsTaxDistrictValidate.ValidateTaxDistrict(vdrTaxDistrict, ref rlsBLLMessage))
                {
                    success = clsDALTaxDistrict.UpdateRow(vdrTaxDistrict, ref rcnn, ref rtrn);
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
        ///Purpose: Save a Row in the TaxDistrict Table, using Insert or Update Depending on the PK.
        ///</summary>
        ///<param name="vdrTaxDistrict">
        ///A data row that holds the data for the row to be updated.
        ///</param>
        ///<param name="rlsBLLMessage">
        ///A list that contains error messages.
        ///</param>
        public bool SaveRow(dstTaxDistrict.tblTaxDistrictRow vdrTaxDistrict, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool success = true;
            clsDALTaxDistrict clsDALTaxDistrict = new clsDALTaxDistrict();

            try
            {
                // A key above zero means the row already exists and is updated; zero or a negative
                // key means a new row is inserted.
                if (vdrTaxDistrict.lngPKTaxDistrict > 0)
                {
                    success = clsDALTaxDistrict.UpdateRow(vdrTaxDistrict);
                }
                else
                {
                    // rintPKRowJustInserted is only set on the insert path; after an update it
                    // keeps whatever value the caller passed in.
                    success = clsDALTaxDistrict.InsertRow(vdrTaxDistrict, ref rintPKRowJustInserted);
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
        ///Purpose: Save a Row in the TaxDistrict Table, using Insert or Update Depending on the PK.
        ///</summary>
        ///<param name="vdrTaxDistrict">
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
        public bool SaveRow(dstTaxDistrict.tblTaxDistrictRow vdrTaxDistrict, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, 
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool success = true;
            clsDALTaxDistrict clsDALTaxDistrict = new clsDALTaxDistrict();

            try
            {
                // The same key rule applies here: above zero updates, zero or below inserts, both
                // inside the caller's connection and transaction.
                if (vdrTaxDistrict.lngPKTaxDistrict > 0)
                {
                    success = clsDALTaxDistrict.UpdateRow(vdrTaxDistrict, ref rcnn, ref rtrn);
                }
                else
                {
                    success = clsDALTaxDistrict.InsertRow(vdrTaxDistrict, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
