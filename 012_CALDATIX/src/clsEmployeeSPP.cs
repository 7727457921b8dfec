/*
 * Business-layer wrapper over the employee SPP data-access class. Every method creates its own
 * clsDALEmployeeSPP, forwards its arguments and returns the DAL's boolean as is. InsertRow and
 * UpdateRow consult clsEmployeeSPPValidate first and call the DAL only when it returns true, while
 * SaveRow goes straight to the DAL and chooses update or insert by the row's key. The write
 * operations each have a second overload that passes the caller's connection and transaction
 * through by ref. No fields are kept, so calls are independent, and exceptions are caught only to
 * be rethrown.
 */
using System;
using System.Collections.Generic;

using System.Data.SqlClient;

using BELNETIX;

namespace CALDATIX
{
    public class clsEmployeeSPP
    {
        /// <summary>
        /// Reads the row for vintPK into the caller's table through the DAL's SelectRow. The table
        /// travels by ref, so the DAL may fill or replace it.
        /// </summary>
        public bool GetEmployeeSPPRow(
            int vintPK,
            ref dstEmployeeSPP.tblEmployeeSPPDataTable rdtEmployeeSPP
        )
        {
            // Initial true is replaced by the DAL's answer whenever the call returns normally.
            bool blnAns = true;
            clsDALEmployeeSPP objDALEmployeeSPP = new clsDALEmployeeSPP();

            try
            {
                blnAns = objDALEmployeeSPP.SelectRow(
                     vintPK,
                     ref rdtEmployeeSPP);
            }
            catch (SqlException exc)
            {
                // Assigning false here has no effect outside the method, because the rethrow ends
                // it without a return.
                blnAns = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnAns = false;
                throw exc;
            }

            return blnAns;
        }

        /// <summary>
        /// Asks the DAL's SelectRows to fill the caller's table with no key or filter, and reports
        /// the DAL's flag.
        /// </summary>
        public bool GetEmployeeSPPRows(
            ref dstEmployeeSPP.tblEmployeeSPPDataTable rdtEmployeeSPP
        )
        {
            bool blnAns = true;
            clsDALEmployeeSPP objDALEmployeeSPP = new clsDALEmployeeSPP();

            try
            {
                blnAns = objDALEmployeeSPP.SelectRows(
                     ref rdtEmployeeSPP);
            }
            catch (SqlException exc)
            {
                blnAns = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnAns = false;
                throw exc;
            }

            return blnAns;
        }

        /// <summary>
        /// Deletes one row by primary key through the DAL. No validation runs and no messages are
        /// produced.
        /// </summary>
        public bool DeleteEmployeeSPPRow(
            int vintPK
        )
        {
            bool blnAns = true;
            clsDALEmployeeSPP objDALEmployeeSPP = new clsDALEmployeeSPP();

            try
            {
                blnAns = objDALEmployeeSPP.DeleteRow(
                     vintPK);
            }
            catch (SqlException exc)
            {
                blnAns = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnAns = false;
                throw exc;
            }

            return blnAns;
        }

        /// <summary>
        /// Delegates to the DAL's parameterless DeleteRows; no key or condition is supplied from
        /// this layer.
        /// </summary>
        public bool DeleteEmployeeSPPRows()
        {
            bool blnAns = true;
            clsDALEmployeeSPP objDALEmployeeSPP = new clsDALEmployeeSPP();

            try
            {
                blnAns = objDALEmployeeSPP.DeleteRows();
            }
            catch (SqlException exc)
            {
                blnAns = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnAns = false;
                throw exc;
            }

            return blnAns;
        }

        /// <summary>
        /// The validator runs first. If it returns false, the method returns false without
        /// inserting, and rintPKRowJustInserted keeps the caller's value.
        /// </summary>
        public bool InsertRow(
            dstEmployeeSPP.tblEmployeeSPPRow vdrEmployeeSPP,
            ref int rintPKRowJustInserted,
            ref List<CALDATIX.clsBLLMessage> rlsBLLMessage
        )
        {
            bool blnAns = true;
            clsDALEmployeeSPP objDALEmployeeSPP = new clsDALEmployeeSPP();
            clsEmployeeSPPValidate objBLLEmployeeSPP = new clsEmployeeSPPValidate();

            try
            {
                // The message list is passed by ref, so anything the validator appends is there
                // for the caller when this returns.
                if (objBLLEmployeeSPP.ValidateEmployeeSPP(
                    vdrEmployeeSPP,
                    ref rlsBLLMessage))
                {
                    // Reached only after validation passes. The key variable is passed to the DAL
                    // by ref to receive the new row's key.
                    blnAns = objDALEmployeeSPP.InsertRow(
                        vdrEmployeeSPP,
                        ref rintPKRowJustInserted);
                }
                else
                {
                    blnAns = false;
                }
            }
            catch (SqlException exc)
            {
                blnAns = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnAns = false;
                throw exc;
            }

            return blnAns;
        }

        /// <summary>
        /// Same validate-then-insert sequence, but on the caller's SqlConnection and
        /// SqlTransaction, which are forwarded by ref. Nothing here opens, commits or rolls them
        /// back.
        /// </summary>
        public bool InsertRow(
            dstEmployeeSPP.tblEmployeeSPPRow vdrEmployeeSPP,
            ref int rintPKRowJustInserted,
            ref List<CALDATIX.clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {
            bool blnAns = true;
            clsDALEmployeeSPP objDALEmployeeSPP = new clsDALEmployeeSPP();
            clsEmployeeSPPValidate objBLLEmployeeSPP = new clsEmployeeSPPValidate();

            try
            {
                if (objBLLEmployeeSPP.ValidateEmployeeSPP(
                    vdrEmployeeSPP,
                    ref rlsBLLMessage))
                {
                    blnAns = objDALEmployeeSPP.InsertRow(
                        vdrEmployeeSPP,
                        ref rintPKRowJustInserted,
                        ref rcnn,
                        ref rtrn);
                }
                else
                {
                    blnAns = false;
                }
            }
            catch (SqlException exc)
            {
                blnAns = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnAns = false;
                throw exc;
            }

            return blnAns;
        }

        /// <summary>
        /// Updates only when the validator returns true. Otherwise it returns false and leaves the
        /// DAL uncalled.
        /// </summary>
        public bool UpdateRow(
            dstEmployeeSPP.tblEmployeeSPPRow vdrEmployeeSPP,
            ref List<CALDATIX.clsBLLMessage> rlsBLLMessage
        )
        {
            bool blnAns = true;
            clsDALEmployeeSPP objDALEmployeeSPP = new clsDALEmployeeSPP();
            clsEmployeeSPPValidate objBLLEmployeeSPP = new clsEmployeeSPPValidate();

            try
            {
                if (objBLLEmployeeSPP.ValidateEmployeeSPP(
                    vdrEmployeeSPP,
                    ref rlsBLLMessage))
                {
                    blnAns = objDALEmployeeSPP.UpdateRow(
                        vdrEmployeeSPP);
                }
                else
                {
                    blnAns = false;
                }
            }
            catch (SqlException exc)
            {
                blnAns = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnAns = false;
                throw exc;
            }

            return blnAns;
        }

        /// <summary>
        /// Transactional variant of the update: the same validation gate, with the connection and
        /// transaction handed unchanged to the DAL overload.
        /// </summary>
        public bool UpdateRow(
            dstEmployeeSPP.tblEmployeeSPPRow vdrEmployeeSPP,
            ref List<CALDATIX.clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {
            bool blnAns = true;
            clsDALEmployeeSPP objDALEmployeeSPP = new clsDALEmployeeSPP();
            clsEmployeeSPPValidate objBLLEmployeeSPP = new clsEmployeeSPPValidate();

            try
            {
                if (objBLLEmployeeSPP.ValidateEmployeeSPP(
                    vdrEmployeeSPP,
                    ref rlsBLLMessage))
                {
                    blnAns = objDALEmployeeSPP.UpdateRow(
                        vdrEmployeeSPP,
                        ref rcnn,
                        ref rtrn);
                }
                else
                {
                    blnAns = false;
                }
            }
            catch (SqlException exc)
            {
                blnAns = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnAns = false;
                throw exc;
            }

            return blnAns;
        }

        /// <summary>
        /// Chooses between update and insert without any validation; rlsBLLMessage is accepted but
        /// never used.
        /// </summary>
        public bool SaveRow(
            dstEmployeeSPP.tblEmployeeSPPRow vdrEmployeeSPP,
            ref int rintPKRowJustInserted,
            ref List<CALDATIX.clsBLLMessage> rlsBLLMessage
        )
        {
            bool blnAns = true;
            clsDALEmployeeSPP objDALEmployeeSPP = new clsDALEmployeeSPP();

            try
            {
                {
                    // Key above zero means update, and zero or below means insert. With
                    // lngPKEmployeeSPP = 7 the row is updated and rintPKRowJustInserted stays as
                    // passed; with 0 it is inserted.
                    if (vdrEmployeeSPP.lngPKEmployeeSPP > 0)
                    {
                        blnAns = objDALEmployeeSPP.UpdateRow(
                            vdrEmployeeSPP);
                    }
                    else
                    {
                        blnAns = objDALEmployeeSPP.InsertRow(
                            vdrEmployeeSPP,
                            ref rintPKRowJustInserted);
                    }
                }
            }
            catch (SqlException exc)
            {
                blnAns = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnAns = false;
                throw exc;
            }

            return blnAns;
        }

        /// <summary>
        /// Transactional upsert: the same key test and no validation, with both branches running on
        /// the caller's connection and transaction.
        /// </summary>
        public bool SaveRow(
            dstEmployeeSPP.tblEmployeeSPPRow vdrEmployeeSPP,
            ref int rintPKRowJustInserted,
            ref List<CALDATIX.clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {
            bool blnAns = true;
            clsDALEmployeeSPP objDALEmployeeSPP = new clsDALEmployeeSPP();

            try
            {
                {
                    if (vdrEmployeeSPP.lngPKEmployeeSPP > 0)
                    {
                        blnAns = objDALEmployeeSPP.UpdateRow(
                            vdrEmployeeSPP,
                            ref rcnn,
                            ref rtrn);
                    }
                    else
                    {
                        blnAns = objDALEmployeeSPP.InsertRow(
                            vdrEmployeeSPP,
                            ref rintPKRowJustInserted,
                            ref rcnn,
                            ref rtrn);
                    }
                }
            }
            catch (SqlException exc)
            {
                blnAns = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnAns = false;
                throw exc;
            }

            return blnAns;
        }

        /// <summary>
        /// Forwards the employee key to the DAL's SelectByFKEmployee, which fills the caller's
        /// table by ref, and returns its flag.
        /// </summary>
        public bool GetRowsByFKEmployee(
            int vintFK,
            ref dstEmployeeSPP.tblEmployeeSPPDataTable rdtEmployeeSPP)
        {
            bool blnAns = true;
            clsDALEmployeeSPP objDALEmployeeSPP = new clsDALEmployeeSPP();

            try
            {
                blnAns = objDALEmployeeSPP.SelectByFKEmployee(
                     vintFK,
                     ref rdtEmployeeSPP);
            }
            catch (SqlException exc)
            {
                blnAns = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnAns = false;
                throw exc;
            }

            return blnAns;
        }



        /// <summary>
        /// Hands vintFK to the DAL's DeleteByFKEmployee unchecked. A zero or unknown key is passed
        /// on as is.
        /// </summary>
        public bool DeleteRowsByFKEmployee(
            int vintFK
        )
        {
            bool blnAns = true;
            clsDALEmployeeSPP objDALEmployeeSPP = new clsDALEmployeeSPP();

            try
            {
                blnAns = objDALEmployeeSPP.DeleteByFKEmployee(
                     vintFK);
            }
            catch (SqlException exc)
            {
                blnAns = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnAns = false;
                throw exc;
            }

            return blnAns;
        }

    }
}
