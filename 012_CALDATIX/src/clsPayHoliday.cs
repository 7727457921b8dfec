using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using BELNETIX;
using DraleRix;

///<summary>
///Purpose: Provide Business Logic Layer for the PayHoliday Table.
///</summary>

namespace CALDATIX
{
    /// <summary>
    /// Same pattern as the other table classes, with extra methods that select or delete by the pay
    /// foreign key.
    /// </summary>
    public class clsPayHoliday
    {
        ///<summary>
        ///Purpose: Get the PayHoliday Table Row Data.
        ///</summary>
        ///<param name="vintPK">
        ///Primary Key Value used to retrieve a Row from the PayHoliday Table.
        ///</param>
        ///<param name="rdtPayHoliday">
        ///A data table to hold the data for the row.
        ///</param>
        public bool GetPayHolidayRow(int vintPK, ref dstPayHoliday.tblPayHolidayDataTable rdtPayHoliday)
        {
            bool success = true;
            clsDALPayHoliday clsDALPayHoliday = new clsDALPayHoliday();

            try
            {
                success = clsDALPayHoliday.SelectRow(vintPK, ref rdtPayHoliday);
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

        }//GetPayHoliday

        ///<summary>
        ///Purpose: Creates a list of rows in the PayHoliday Table.
        ///</summary>
        ///<param name="rdtPayHoliday">
        ///A data table that will hold the data for the tbl on return - All Rows.
        ///</param>
        public bool GetPayHolidayRows(ref dstPayHoliday.tblPayHolidayDataTable rdtPayHoliday)
        {
            bool success = true;
            clsDALPayHoliday clsDALPayHoliday = new clsDALPayHoliday();

            try
            {
                success = clsDALPayHoliday.SelectRows(ref rdtPayHoliday);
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

        }//end GetPayHolidayRows

        ///<summary>
        ///Purpose: Deletes a Row From the PayHoliday Table.
        ///</summary>
        ///<param name="vintPK">
        ///Primary Key Value used to delete a Row from the PayHoliday Table.
        ///</param>
        public bool DeletePayHolidayRow(int vintPK)
        {
            bool success = true;
            clsDALPayHoliday clsDALPayHoliday = new clsDALPayHoliday();

            try
            {
                success = clsDALPayHoliday.DeleteRow(vintPK);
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
        ///Purpose: Deletes All Rows in the PayHoliday Table.
        ///</summary>
        public bool DeletePayHolidayRows()
        {
            bool success = true;
            clsDALPayHoliday clsDALPayHoliday = new clsDALPayHoliday();

            try
            {
                // This removes every row in the PayHoliday table.
                success = clsDALPayHoliday.DeleteRows();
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

        }//end DeletePayHolidayRows

        ///<summary>
        ///Purpose: Inserts a Row Into the PayHoliday Table.
        ///</summary>
        ///<param name="vdrPayHoliday">
        ///A data row that holds the data for the row to be inserted.
        ///</param>
        ///<param name="rintPKRowJustInserted">
        ///Primary Key Value that is the PK of the row just inserted.
        ///</param>
        ///<param name="rlsBLLMessage">
        ///A list that contains error messages.
        ///</param>
        public bool InsertRow(dstPayHoliday.tblPayHolidayRow vdrPayHoliday, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool success = true;
            clsDALPayHoliday clsDALPayHoliday = new clsDALPayHoliday();
            clsPayHolidayValidate clsPayHolidayValidate = new clsPayHolidayValidate();

            try
            {
                // Validation fails whenever the message list already has entries, so the insert is
                // skipped and false is returned without an exception.
                if (clsPayHolidayValidate.ValidatePayHoliday(vdrPayHoliday, ref rlsBLLMessage))
                {
                    success = clsDALPayHoliday.InsertRow(vdrPayHoliday, ref rintPKRowJustInserted);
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
        ///Purpose: Inserts a Row Into the PayHoliday Table Using an Open Connection and Transaction.
        ///</summary>
        ///<param name="vdrPayHoliday">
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
        public bool InsertRow(dstPayHoliday.tblPayHolidayRow vdrPayHoliday, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool success = true;
            clsDALPayHoliday clsDALPayHoliday = new clsDALPayHoliday();
            clsPayHolidayValidate clsPayHolidayValidate = new clsPayHolidayValidate();

            try
            {
                // Nothing is written on a validation failure; the caller's transaction stays open
                // for the caller to handle.
                if (clsPayHolidayValidate.ValidatePayHoliday(vdrPayHoliday, ref rlsBLLMessage))
                {
                    success = clsDALPayHoliday.InsertRow(vdrPayHoliday, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
        ///Purpose: Updates a Row in the PayHoliday Table.
        ///</summary>
        ///<param name="vdrPayHoliday">
        ///A data row that holds the data for the row to be updated.
        ///</param>
        ///<param name="rlsBLLMessage">
        ///A list that contains error messages.
        ///</param>
        public bool UpdateRow(dstPayHoliday.tblPayHolidayRow vdrPayHoliday, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool success = true;
            clsDALPayHoliday clsDALPayHoliday = new clsDALPayHoliday();
            clsPayHolidayValidate clsPayHolidayValidate = new clsPayHolidayValidate();

            try
            {
                // The update is refused when the message list is not empty.
                if (clsPayHolidayValidate.ValidatePayHoliday(vdrPayHoliday, ref rlsBLLMessage))
                {
                    success = clsDALPayHoliday.UpdateRow(vdrPayHoliday);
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
        ///Purpose: Updates a Row in the PayHoliday Table Using an Open Connection and Transaction.
        ///</summary>
        ///<param name="vdrPayHoliday">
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
        public bool UpdateRow(dstPayHoliday.tblPayHolidayRow vdrPayHoliday, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool success = true;
            clsDALPayHoliday clsDALPayHoliday = new clsDALPayHoliday();
            clsPayHolidayValidate clsPayHolidayValidate = new clsPayHolidayValidate();

            try
            {
                // The caller owns rcnn and rtrn throughout.
                if (clsPayHolidayValidate.ValidatePayHoliday(vdrPayHoliday, ref rlsBLLMessage))
                {
                    success = clsDALPayHoliday.UpdateRow(vdrPayHoliday, ref rcnn, ref rtrn);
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
        ///Purpose: Save a Row in the PayHoliday Table, using Insert or Update Depending on the PK.
        ///</summary>
        ///<param name="vdrPayHoliday">
        ///A data row that holds the data for the row to be updated.
        ///</param>
        ///<param name="rlsBLLMessage">
        ///A list that contains error messages.
        ///</param>
        public bool SaveRow(dstPayHoliday.tblPayHolidayRow vdrPayHoliday, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool success = true;
            clsDALPayHoliday clsDALPayHoliday = new clsDALPayHoliday();

            try
            {
                // A key above zero updates, otherwise inserts; no validation runs, so messages in
                // rlsBLLMessage are ignored.
                if (vdrPayHoliday.lngPKPayHoliday > 0)
                {
                    success = clsDALPayHoliday.UpdateRow(vdrPayHoliday);
                }
                else
                {
                    // rintPKRowJustInserted is only set when this insert path runs.
                    success = clsDALPayHoliday.InsertRow(vdrPayHoliday, ref rintPKRowJustInserted);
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
        ///Purpose: Save a Row in the PayHoliday Table, using Insert or Update Depending on the PK.
        ///</summary>
        ///<param name="vdrPayHoliday">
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
        public bool SaveRow(dstPayHoliday.tblPayHolidayRow vdrPayHoliday, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, 
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool success = true;
            clsDALPayHoliday clsDALPayHoliday = new clsDALPayHoliday();

            try
            {
                // The same key rule applies within the caller's connection and transaction, which
                // the caller still commits or rolls back.
                if (vdrPayHoliday.lngPKPayHoliday > 0)
                {
                    success = clsDALPayHoliday.UpdateRow(vdrPayHoliday, ref rcnn, ref rtrn);
                }
                else
                {
                    success = clsDALPayHoliday.InsertRow(vdrPayHoliday, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
        ///Purpose: Get the PayHoliday Rows By the FKPay.
        ///</summary>
        ///<param name="vintFK">
        ///Foreign Key Value used to retrieve the matching rows from the PayHoliday Table.
        ///</param>
        ///<param name="rdtPayHoliday">
        ///A data table to hold the data for the rows.
        ///</param>
        public bool GetRowsByFKPay(int vintFK, ref dstPayHoliday.tblPayHolidayDataTable rdtPayHoliday)
        {
            bool success = true;
            clsDALPayHoliday clsDALPayHoliday = new clsDALPayHoliday();

            try
            {
                // The result depends on how the data layer fills rdtPayHoliday; a key with no
                // matching rows is passed through as is.
                success = clsDALPayHoliday.SelectByFKPay(vintFK, ref rdtPayHoliday);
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

        }//GetRowsByFKPay
        ///<summary>
        ///Purpose: Deletes Rows From the PayHoliday Table by the FKPay.
        ///</summary>
        ///<param name="vintFK">
        ///Foreign Key Value used to delete the matching Rows from the PayHoliday Table.
        ///</param>
        public bool DeleteRowsByFKPay(int vintFK)
        {
            bool success = true;
            clsDALPayHoliday clsDALPayHoliday = new clsDALPayHoliday();

            try
            {
                // This deletes every PayHoliday row that matches the given pay key, in one call
                // and without validation.
                success = clsDALPayHoliday.DeleteByFKPay(vintFK);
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

        }
    }//end class
}//end namesapce
