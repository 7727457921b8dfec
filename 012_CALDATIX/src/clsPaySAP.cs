/*
 * Business layer for PaySAP rows, passing calls through to clsDALPaySAP and running
 * clsPaySAPValidate before any write. Reads, deletes and the Pay foreign-key queries go straight
 * to the data class and return its result. InsertRow, UpdateRow and SaveRow validate first; a
 * false from the validator stops the write and leaves the reasons in the caller's message list.
 * SaveRow picks insert or update from the row's own key, and the overloads with a SqlConnection
 * and SqlTransaction let several writes share one caller-owned transaction. No fields are kept,
 * and every exception is rethrown to the caller.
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
    // clsBLLPaySAP
    public class clsPaySAP
    {
        // GetPaySAPRow
        public bool GetPaySAPRow(System.Int32 vintPK, 
            ref dstPaySAP.tblPaySAPDataTable rdtPaySAP)
        {
            // Only changes from true by taking the data class result; exceptions skip the return
            // entirely.
            bool boolSuccess = true;
            // A fresh data object for each call keeps calls independent of each other.
            clsDALPaySAP clsDALPaySAP = new clsDALPaySAP();

            try
            {
                // The table is passed by ref so that the data class fills the caller's own
                // instance with the row for vintPK.
                boolSuccess = clsDALPaySAP.SelectRow(vintPK, ref rdtPaySAP);
            }
            catch (SqlException SQLex)
            {
                // Database errors are caught here first and rethrown unchanged in type, so the
                // caller sees the SqlException itself.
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
        // GetPaySAPRows
        public bool GetPaySAPRows(ref dstPaySAP.tblPaySAPDataTable rdtPaySAP)
        {
            bool boolSuccess = true;
            clsDALPaySAP clsDALPaySAP = new clsDALPaySAP();

            try
            {
                // Loads every row the data class returns for SelectRows into the caller's table.
                boolSuccess = clsDALPaySAP.SelectRows(ref rdtPaySAP);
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

        // DeletePaySAPRow
        public bool DeletePaySAPRow(System.Int32 vintPK)
        {
            bool boolSuccess = true;
            clsDALPaySAP clsDALPaySAP = new clsDALPaySAP();

            try
            {
                // Removes one row by key; the bool is passed back as reported by DeleteRow.
                boolSuccess = clsDALPaySAP.DeleteRow(vintPK);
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

        // DeletePaySAPRows
        public bool DeletePaySAPRows()
        {
            bool boolSuccess = true;
            clsDALPaySAP clsDALPaySAP = new clsDALPaySAP();

            try
            {
                // Passes no condition, so the scope of the delete is set by DeleteRows.
                boolSuccess = clsDALPaySAP.DeleteRows();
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
        public bool InsertRow(dstPaySAP.tblPaySAPRow vdrPaySAP,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool boolSuccess = true;
            clsDALPaySAP clsDALPaySAP = new clsDALPaySAP();
            // New validator per call; its only output here is the bool and whatever it appends to
            // rlsBLLMessage.
            clsPaySAPValidate clsPaySAPValidate = new clsPaySAPValidate();

            try
            {
                // The data class is reached only after validation returns true, so invalid rows
                // never reach the database through this method.
                if (clsPaySAPValidate.ValidatePaySAP(vdrPaySAP,
                    ref rlsBLLMessage))
                {
                    boolSuccess = clsDALPaySAP.InsertRow(vdrPaySAP,
                        ref rintPKRowJustInserted);
                }
                else
                {
                    // Signals a validation failure rather than a database fault;
                    // rintPKRowJustInserted is left unchanged.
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
        public bool InsertRow(dstPaySAP.tblPaySAPRow vdrPaySAP,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool boolSuccess = true;
            clsDALPaySAP clsDALPaySAP = new clsDALPaySAP();
            clsPaySAPValidate clsPaySAPValidate = new clsPaySAPValidate();

            try
            {
                if (clsPaySAPValidate.ValidatePaySAP(vdrPaySAP,
                    ref rlsBLLMessage))
                {
                    // Inserts using the caller's connection and transaction; this method does not
                    // commit, so the row is only kept if the caller commits.
                    boolSuccess = clsDALPaySAP.InsertRow(vdrPaySAP,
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
        public bool UpdateRow(dstPaySAP.tblPaySAPRow vdrPaySAP,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool boolSuccess = true;
            clsDALPaySAP clsDALPaySAP = new clsDALPaySAP();
            clsPaySAPValidate clsPaySAPValidate = new clsPaySAPValidate();

            try
            {
                if (clsPaySAPValidate.ValidatePaySAP(vdrPaySAP,
                    ref rlsBLLMessage))
                {
                    // Updates without a caller-supplied transaction; the row to change comes from
                    // vdrPaySAP.
                    boolSuccess = clsDALPaySAP.UpdateRow(vdrPaySAP);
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
        public bool UpdateRow(dstPaySAP.tblPaySAPRow vdrPaySAP,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool boolSuccess = true;
            clsDALPaySAP clsDALPaySAP = new clsDALPaySAP();
            clsPaySAPValidate clsPaySAPValidate = new clsPaySAPValidate();

            try
            {
                if (clsPaySAPValidate.ValidatePaySAP(vdrPaySAP,
                    ref rlsBLLMessage))
                {
                    // Update inside the caller's transaction, useful when several PaySAP rows must
                    // be changed together.
                    boolSuccess = clsDALPaySAP.UpdateRow(vdrPaySAP,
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
        public bool SaveRow(dstPaySAP.tblPaySAPRow vdrPaySAP,
                                        ref int rintPKRowJustInserted,
                                        ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Validation runs first, and any failures are added to rlsBLLMessage.
            bool boolSuccess = true;
            clsDALPaySAP clsDALPaySAP = new clsDALPaySAP();
            clsPaySAPValidate clsPaySAPValidate = new clsPaySAPValidate();

            try
            {
                // Validation is checked before the key test, so an invalid row is rejected whether
                // it is new or existing.
                if (!clsPaySAPValidate.ValidatePaySAP(vdrPaySAP,
                    ref rlsBLLMessage))
                {
                    boolSuccess = false;
                }
                // call insert or update based on key quantity
                else if (vdrPaySAP.lngPKPaySAP > 0)
                {
                    // A key above zero is treated as an existing row, for example lngPKPaySAP = 7
                    // updates row 7 and leaves rintPKRowJustInserted as it was.
                    boolSuccess = clsDALPaySAP.UpdateRow(vdrPaySAP);
                }
                else
                {
                    // A key of zero or below is treated as new, and the generated key is written
                    // back through rintPKRowJustInserted.
                    boolSuccess = clsDALPaySAP.InsertRow(vdrPaySAP,
                        ref rintPKRowJustInserted);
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
        public bool SaveRow(dstPaySAP.tblPaySAPRow vdrPaySAP,
                                        ref int rintPKRowJustInserted,
                                        ref List<clsBLLMessage> rlsBLLMessage,
                                        ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool boolSuccess = true;
            clsDALPaySAP clsDALPaySAP = new clsDALPaySAP();
            clsPaySAPValidate clsPaySAPValidate = new clsPaySAPValidate();

            try
            {
                // Same order as the overload above: validate, then update or insert depending on
                // the key.
                if (!clsPaySAPValidate.ValidatePaySAP(vdrPaySAP,
                    ref rlsBLLMessage))
                {
                    boolSuccess = false;
                }
                // call insert or update based on key quantity
                else if (vdrPaySAP.lngPKPaySAP > 0)
                {
                    // Existing row changed inside the caller's transaction.
                    boolSuccess = clsDALPaySAP.UpdateRow(vdrPaySAP,
                        ref rcnn, ref rtrn);
                }
                else
                {
                    // New row written inside the caller's transaction; its returned key is only
                    // lasting if the caller commits.
                    boolSuccess = clsDALPaySAP.InsertRow(vdrPaySAP,
                        ref rintPKRowJustInserted,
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

            // True only when validation passed and the chosen data call succeeded.
            return (boolSuccess);
        }
        // GetPaySAPRowsByFKPay
        public bool GetRowsByFKPay(System.Int32 vintFK,
            ref dstPaySAP.tblPaySAPDataTable rdtPaySAP)
        {
            bool boolSuccess = true;
            clsDALPaySAP clsDALPaySAP = new clsDALPaySAP();

            try
            {
                // Hands the Pay key to SelectByFKPay, which fills the caller's table; no
                // validation is involved in reads.
                boolSuccess = clsDALPaySAP.SelectByFKPay(vintFK, ref rdtPaySAP);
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
        // DeletePaySAPRowsByFKPay
        public bool DeleteRowsByFKPay(System.Int32 vintFK)
        {
            bool boolSuccess = true;
            clsDALPaySAP clsDALPaySAP = new clsDALPaySAP();

            try
            {
                // Deletes by the Pay key through the data class and returns its result.
                boolSuccess = clsDALPaySAP.DeleteByFKPay(vintFK);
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

            // Exceptions never produce a false here, since they are all rethrown.
            return (boolSuccess);
        }
    }
}
