/*
 * Business layer for PayTaxCredit rows, built on clsDALPayTaxCredit and clsPayTaxCreditValidate.
 * Reads and deletes, including those filtered by the Pay key or the TaxCredit key, go straight to
 * the data class. InsertRow and UpdateRow validate first and skip the database write when
 * validation returns false. SaveRow chooses between this class's own UpdateRow and InsertRow from
 * the row's key, so the validation in those methods also covers saves. The overloads taking a
 * SqlConnection and SqlTransaction keep every write inside one transaction that the caller opens
 * and ends.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Data; //Exceptions
using System.Data.SqlClient; //Exceptions
using System.Windows.Forms;

namespace CALDATIX
{
    using BELNETIX;
    using DraleRix;
    // clsBLLPayTaxCredit
    public class clsPayTaxCredit
    {
        // GetPayTaxCreditRow
        public bool GetPayTaxCreditRow(System.Int32 vintPK, 
            ref dstPayTaxCredit.tblPayTaxCreditDataTable rdtPayTaxCredit)
        {
            // Replaced by the data class result; an exception leaves this method without a return
            // value.
            bool boolSuccess = true;
            // Each call makes its own data object, so the class holds no state.
            clsDALPayTaxCredit clsDALPayTaxCredit = new clsDALPayTaxCredit();

            try
            {
                // The caller's table is passed by ref and filled with the row for vintPK.
                boolSuccess = clsDALPayTaxCredit.SelectRow(vintPK, ref rdtPayTaxCredit);
            }
            catch (SqlException SQLex)
            {
                // SqlException is handled ahead of the general case, and both paths rethrow to the
                // caller.
                boolSuccess = false;
                throw (SQLex);
            }
            catch (Exception Ex)
            {
                boolSuccess = false;
                throw (Ex);
            }

            return (boolSuccess);
        }
        // GetPayTaxCreditRows
        public bool GetPayTaxCreditRows(ref dstPayTaxCredit.tblPayTaxCreditDataTable rdtPayTaxCredit)
        {
            bool boolSuccess = true;
            clsDALPayTaxCredit clsDALPayTaxCredit = new clsDALPayTaxCredit();

            try
            {
                // Hands the caller's table to SelectRows with no filter.
                boolSuccess = clsDALPayTaxCredit.SelectRows(ref rdtPayTaxCredit);
            }
            catch (SqlException SQLex)
            {
                boolSuccess = false;
                throw (SQLex);
            }
            catch (Exception Ex)
            {
                boolSuccess = false;
                throw (Ex);
            }

            return (boolSuccess);
        }

        // DeletePayTaxCreditRow
        public bool DeletePayTaxCreditRow(System.Int32 vintPK)
        {
            bool boolSuccess = true;
            clsDALPayTaxCredit clsDALPayTaxCredit = new clsDALPayTaxCredit();

            try
            {
                // Deletes one row by key and returns what DeleteRow reports.
                boolSuccess = clsDALPayTaxCredit.DeleteRow(vintPK);
            }
            catch (SqlException SQLex)
            {
                boolSuccess = false;
                throw (SQLex);
            }
            catch (Exception Ex)
            {
                boolSuccess = false;
                throw (Ex);
            }

            return (boolSuccess);
        }

        // DeletePayTaxCreditRows
        public bool DeletePayTaxCreditRows()
        {
            bool boolSuccess = true;
            clsDALPayTaxCredit clsDALPayTaxCredit = new clsDALPayTaxCredit();

            try
            {
                // No key is passed, so the data class alone decides which rows DeleteRows removes.
                boolSuccess = clsDALPayTaxCredit.DeleteRows();
            }
            catch (SqlException SQLex)
            {
                boolSuccess = false;
                throw (SQLex);
            }
            catch (Exception Ex)
            {
                boolSuccess = false;
                throw (Ex);
            }

            return (boolSuccess);
        }

        // InsertRow
        public bool InsertRow(dstPayTaxCredit.tblPayTaxCreditRow vdrPayTaxCredit,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool boolSuccess = true;
            clsDALPayTaxCredit clsDALPayTaxCredit = new clsDALPayTaxCredit();
            // A fresh validator per call; its messages go only into the caller's list.
            clsPayTaxCreditValidate clsPayTaxCreditValidate = new clsPayTaxCreditValidate();

            try
            {
                // Validation runs before any write; on false the insert is skipped and
                // rintPKRowJustInserted keeps its incoming value.
                if (clsPayTaxCreditValidate.ValidatePayTaxCredit(vdrPayTaxCredit,
                    ref rlsBLLMessage))
                {
                    // On success the data class reports the new key back through
                    // rintPKRowJustInserted.
                    boolSuccess = clsDALPayTaxCredit.InsertRow(vdrPayTaxCredit,
                        ref rintPKRowJustInserted);
                }
                else
                {
                    // This false means a validation failure; the reasons are in rlsBLLMessage.
                    boolSuccess = false;
                }
            }
            catch (SqlException SQLex)
            {
                boolSuccess = false;
                throw (SQLex);
            }
            catch (Exception Ex)
            {
                boolSuccess = false;
                throw (Ex);
            }

            return (boolSuccess);
        }
        // uses an existing connection and transaction, which are provided ref parameters
        public bool InsertRow(dstPayTaxCredit.tblPayTaxCreditRow vdrPayTaxCredit,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool boolSuccess = true;
            clsDALPayTaxCredit clsDALPayTaxCredit = new clsDALPayTaxCredit();
            clsPayTaxCreditValidate clsPayTaxCreditValidate = new clsPayTaxCreditValidate();

            try
            {
                if (clsPayTaxCreditValidate.ValidatePayTaxCredit(vdrPayTaxCredit,
                    ref rlsBLLMessage))
                {
                    // Inserts on the caller's connection and transaction without committing, so
                    // the caller controls whether the row stays.
                    boolSuccess = clsDALPayTaxCredit.InsertRow(vdrPayTaxCredit,
                        ref rintPKRowJustInserted,
                        ref rcnn, ref rtrn);
                }
                else
                {
                    boolSuccess = false;
                }
            }
            catch (SqlException SQLex)
            {
                boolSuccess = false;
                throw (SQLex);
            }
            catch (Exception Ex)
            {
                boolSuccess = false;
                throw (Ex);
            }

            return (boolSuccess);
        }

        // UpdateRow
        public bool UpdateRow(dstPayTaxCredit.tblPayTaxCreditRow vdrPayTaxCredit,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool boolSuccess = true;
            clsDALPayTaxCredit clsDALPayTaxCredit = new clsDALPayTaxCredit();
            clsPayTaxCreditValidate clsPayTaxCreditValidate = new clsPayTaxCreditValidate();

            try
            {
                if (clsPayTaxCreditValidate.ValidatePayTaxCredit(vdrPayTaxCredit,
                    ref rlsBLLMessage))
                {
                    // Updates without a caller-supplied transaction; the target row is taken from
                    // vdrPayTaxCredit.
                    boolSuccess = clsDALPayTaxCredit.UpdateRow(vdrPayTaxCredit);
                }
                else
                {
                    boolSuccess = false;
                }
            }
            catch (SqlException SQLex)
            {
                boolSuccess = false;
                throw (SQLex);
            }
            catch (Exception Ex)
            {
                boolSuccess = false;
                throw (Ex);
            }

            return (boolSuccess);
        }
        // overload which specifies a connection and transaction to use - these are provided as ref parameters
        // can be useful for batch updates
        public bool UpdateRow(dstPayTaxCredit.tblPayTaxCreditRow vdrPayTaxCredit,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool boolSuccess = true;
            clsDALPayTaxCredit clsDALPayTaxCredit = new clsDALPayTaxCredit();
            clsPayTaxCreditValidate clsPayTaxCreditValidate = new clsPayTaxCreditValidate();

            try
            {
                if (clsPayTaxCreditValidate.ValidatePayTaxCredit(vdrPayTaxCredit,
                    ref rlsBLLMessage))
                {
                    // Update inside the caller's transaction, so it can be batched with other
                    // writes.
                    boolSuccess = clsDALPayTaxCredit.UpdateRow(vdrPayTaxCredit,
                        ref rcnn, ref rtrn);
                }
                else
                {
                    boolSuccess = false;
                }
            }
            catch (SqlException SQLex)
            {
                boolSuccess = false;
                throw (SQLex);
            }
            catch (Exception Ex)
            {
                boolSuccess = false;
                throw (Ex);
            }

            return (boolSuccess);
        }

        // SaveRow
        // INSERT - provide PK (long) parameter as ref and it returns with new PK
        // UPDATE - provide PK (long) parameter with PK number from link or as altered by user.
        public bool SaveRow(dstPayTaxCredit.tblPayTaxCreditRow vdrPayTaxCredit,
                                        ref int rintPKRowJustInserted,
                                        ref List<clsBLLMessage> rlsBLLMessage)
        {
            // The row is validated before it is written, and any validation messages are added to
            // rlsBLLMessage.
            bool boolSuccess = true;
            clsDALPayTaxCredit clsDALPayTaxCredit = new clsDALPayTaxCredit();

            try
            {
                // call insert or update based on key quantity
                if (vdrPayTaxCredit.lngPKPayTaxCredit > 0)
                {
                    // A key above zero, for example lngPKPayTaxCredit = 15, goes to this class's
                    // UpdateRow, which validates and then updates row 15; rintPKRowJustInserted is
                    // not changed.
                    boolSuccess = UpdateRow(vdrPayTaxCredit, ref rlsBLLMessage);
                }
                else
                {
                    // A key of zero or below goes to this class's InsertRow, which validates and
                    // then returns the new key through rintPKRowJustInserted.
                    boolSuccess = InsertRow(vdrPayTaxCredit,
                        ref rintPKRowJustInserted, ref rlsBLLMessage);
                }
            }
            catch (SqlException SQLex)
            {
                // An exception already rethrown inside UpdateRow or InsertRow is caught again here
                // and rethrown once more.
                boolSuccess = false;
                throw (SQLex);
            }
            catch (Exception Ex)
            {
                boolSuccess = false;
                throw (Ex);
            }

            return (boolSuccess);
        }
        // overload which specifies a connection and transaction to use - these are provided as ref parameters
        // can be useful for batch updates
        public bool SaveRow(dstPayTaxCredit.tblPayTaxCreditRow vdrPayTaxCredit,
                                        ref int rintPKRowJustInserted,
                                        ref List<clsBLLMessage> rlsBLLMessage,
                                        ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool boolSuccess = true;
            clsDALPayTaxCredit clsDALPayTaxCredit = new clsDALPayTaxCredit();

            try
            {
                // call insert or update based on key quantity
                if (vdrPayTaxCredit.lngPKPayTaxCredit > 0)
                {
                    // Delegates to the transaction overload of UpdateRow, so validation and the
                    // update share the caller's connection and transaction.
                    boolSuccess = UpdateRow(vdrPayTaxCredit, ref rlsBLLMessage,
                        ref rcnn, ref rtrn);
                }
                else
                {
                    // Delegates to the transaction overload of InsertRow; the new key is returned,
                    // but the row is only kept if the caller commits.
                    boolSuccess = InsertRow(vdrPayTaxCredit,
                        ref rintPKRowJustInserted, ref rlsBLLMessage,
                        ref rcnn, ref rtrn);
                }
            }
            catch (SqlException SQLex)
            {
                boolSuccess = false;
                throw (SQLex);
            }
            catch (Exception Ex)
            {
                boolSuccess = false;
                throw (Ex);
            }

            // True only when the delegated method validated the row and its data call succeeded.
            return (boolSuccess);
        }
        // GetPayTaxCreditRowsByFKPay
        public bool GetRowsByFKPay(System.Int32 vintFK,
            ref dstPayTaxCredit.tblPayTaxCreditDataTable rdtPayTaxCredit)
        {
            bool boolSuccess = true;
            clsDALPayTaxCredit clsDALPayTaxCredit = new clsDALPayTaxCredit();

            try
            {
                // Passes the Pay key to SelectByFKPay, which fills the caller's table.
                boolSuccess = clsDALPayTaxCredit.SelectByFKPay(vintFK, ref rdtPayTaxCredit);
            }
            catch (SqlException SQLex)
            {
                boolSuccess = false;
                throw (SQLex);
            }
            catch (Exception Ex)
            {
                boolSuccess = false;
                throw (Ex);
            }

            return (boolSuccess);
        }
        // GetPayTaxCreditRowsByFKTaxCredit
        public bool GetRowsByFKTaxCredit(System.Int32 vintFK,
            ref dstPayTaxCredit.tblPayTaxCreditDataTable rdtPayTaxCredit)
        {
            bool boolSuccess = true;
            clsDALPayTaxCredit clsDALPayTaxCredit = new clsDALPayTaxCredit();

            try
            {
                // Same pattern for the TaxCredit key, using SelectByFKTaxCredit.
                boolSuccess = clsDALPayTaxCredit.SelectByFKTaxCredit(vintFK, ref rdtPayTaxCredit);
            }
            catch (SqlException SQLex)
            {
                boolSuccess = false;
                throw (SQLex);
            }
            catch (Exception Ex)
            {
                boolSuccess = false;
                throw (Ex);
            }

            return (boolSuccess);
        }
        // DeletePayTaxCreditRowsByFKPay
        public bool DeleteRowsByFKPay(System.Int32 vintFK)
        {
            bool boolSuccess = true;
            clsDALPayTaxCredit clsDALPayTaxCredit = new clsDALPayTaxCredit();

            try
            {
                // Deletes by the Pay key through the data class; no validation is run before
                // deletes.
                boolSuccess = clsDALPayTaxCredit.DeleteByFKPay(vintFK);
            }
            catch (SqlException SQLex)
            {
                boolSuccess = false;
                throw (SQLex);
            }
            catch (Exception Ex)
            {
                boolSuccess = false;
                throw (Ex);
            }

            return (boolSuccess);
        }
        // DeletePayTaxCreditRowsByFKTaxCredit
        public bool DeleteRowsByFKTaxCredit(System.Int32 vintFK)
        {
            bool boolSuccess = true;
            clsDALPayTaxCredit clsDALPayTaxCredit = new clsDALPayTaxCredit();

            try
            {
                // Deletes by the TaxCredit key and returns the data class result.
                boolSuccess = clsDALPayTaxCredit.DeleteByFKTaxCredit(vintFK);
            }
            catch (SqlException SQLex)
            {
                boolSuccess = false;
                throw (SQLex);
            }
            catch (Exception Ex)
            {
                boolSuccess = false;
                throw (Ex);
            }

            // As in every method here, false comes only from the data class, since exceptions are
            // rethrown.
            return (boolSuccess);
        }
    }
}
