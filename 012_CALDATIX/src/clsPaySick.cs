/*
 * Business-layer wrapper for the PaySick table with the same shape as the other pay tables. Every
 * method creates a fresh clsDALPaySick and returns that object's bool result. InsertRow and
 * UpdateRow call clsPaySickValidate first with the caller's message list and write only when it
 * returns true. SaveRow picks update or insert by testing the row's key against zero. The
 * overloads that take a SqlConnection and SqlTransaction hand both to the data layer, so the write
 * runs inside a transaction the caller owns and finishes.
 */
using BELNETIX;
using System;
using System.Collections.Generic;
using System.Data.SqlClient;

namespace CALDATIX
{
    /// <summary>
    /// Has no fields; an instance carries nothing between calls, so one object can be reused freely
    /// or a new one created per call.
    /// </summary>
    public class clsPaySick
    {
        /// <summary>
        /// Retrieves a single row by primary key: vintPK goes to SelectRow, which fills rdtPaySick
        /// in place, and its bool comes straight back.
        /// </summary>
        public bool GetPaySickRow(int vintPK, ref dstPaySick.tblPaySickDataTable rdtPaySick)
        {
            bool blnRtn = true;
            clsDALPaySick objDALPaySick = new clsDALPaySick();

            try
            {
                blnRtn = objDALPaySick.SelectRow(vintPK, ref rdtPaySick);
            }
            catch (SqlException e)
            {
                // Setting false here has no effect on the caller, because the next statement
                // rethrows; callers see the exception itself.
                blnRtn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }

            return blnRtn;
        }


        /// <summary>
        /// Loads rows through SelectRows into the caller's table; no key or filter is passed, so
        /// the row set is chosen by the data layer.
        /// </summary>
        public bool GetPaySickRows(ref dstPaySick.tblPaySickDataTable rdtPaySick)
        {
            bool blnRtn = true;
            clsDALPaySick objDALPaySick = new clsDALPaySick();

            try
            {
                blnRtn = objDALPaySick.SelectRows(ref rdtPaySick);
            }
            catch (SqlException e)
            {
                blnRtn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }

            return blnRtn;
        }


        /// <summary>
        /// Deletes by primary key through DeleteRow and returns its bool as is.
        /// </summary>
        public bool DeletePaySickRow(int vintPK)
        {
            bool blnRtn = true;
            clsDALPaySick objDALPaySick = new clsDALPaySick();

            try
            {
                blnRtn = objDALPaySick.DeleteRow(vintPK);
            }
            catch (SqlException e)
            {
                blnRtn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }

            return blnRtn;
        }


        /// <summary>
        /// DeleteRows is called without arguments; what it removes is defined in the data layer.
        /// </summary>
        public bool DeletePaySickRows()
        {
            bool blnRtn = true;
            clsDALPaySick objDALPaySick = new clsDALPaySick();

            try
            {
                blnRtn = objDALPaySick.DeleteRows();
            }
            catch (SqlException e)
            {
                blnRtn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }

            return blnRtn;
        }


        /// <summary>
        /// Inserts a New row
        /// </summary>
        /// <param name="vdrPaySick">The required Data as a row to carry the data.</param>
        public bool InsertRow(dstPaySick.tblPaySickRow vdrPaySick, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;
            clsDALPaySick objDALPaySick = new clsDALPaySick();
            clsPaySickValidate objValidate = new clsPaySickValidate();

            try
            {
                // The validator gets the row and the caller's message list first; when it says
                // false the data layer is skipped, no row is written and rintPKRowJustInserted
                // stays as the caller passed it.
                if (objValidate.ValidatePaySick(vdrPaySick, ref rlsBLLMessage))
                {
                    // Insert
                    blnRtn = objDALPaySick.InsertRow(vdrPaySick, ref rintPKRowJustInserted);
                
                }
                else
                {
                    // Validation failure is reported as false, not as an exception; the reasons,
                    // if any, are in rlsBLLMessage.
                    blnRtn = false;
                }
            }
            catch (SqlException e)
            {
                blnRtn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }


            // True only when the row passed validation and the data layer then reported the insert
            // as done.
            return blnRtn;
        }


        /// <summary>
        /// Inserts a New row using an Open SqlConnection and SQLTransaction
        /// </summary>
        /// <param name="vdrPaySick">The required Data as a row to carry the data.</param>
        /// <param name="rcnn">Sql Open Connection</param>
        /// <param name="rtrn">Sql Open Transaction</param>
        public bool InsertRow(dstPaySick.tblPaySickRow vdrPaySick, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRtn = true;
            clsDALPaySick objDALPaySick = new clsDALPaySick();
            clsPaySickValidate objValidate = new clsPaySickValidate();

            try
            {
                // The row is validated before anything touches rcnn or rtrn, so a rejected row
                // leaves the caller's transaction with no new work; committing or rolling back is
                // left to the caller.
                if (objValidate.ValidatePaySick(vdrPaySick, ref rlsBLLMessage))
                {
                    // Insert
                    blnRtn = objDALPaySick.InsertRow(vdrPaySick, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                
                }
                else
                {
                    // Because this path returns false rather than throwing, the caller must check
                    // the result before it commits the shared transaction.
                    blnRtn = false;
                }
            }
            catch (SqlException e)
            {
                blnRtn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }
            return blnRtn;
        }



        /// <summary>
        /// Updates a row of data.
        /// </summary>
        /// <param name="vdrPaySick">The required Data as a row to carry the data.</param>
        public bool UpdateRow(dstPaySick.tblPaySickRow vdrPaySick, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;
            clsDALPaySick objDALPaySick = new clsDALPaySick();
            clsPaySickValidate objValidate = new clsPaySickValidate();

            try
            {
                // Update follows the same rule as insert: the data layer's UpdateRow runs only
                // when ValidatePaySick accepts the row, and it receives only the row, so the
                // target record comes from the row's values.
                if (objValidate.ValidatePaySick(vdrPaySick, ref rlsBLLMessage))
                {
                    // Update row
                    blnRtn = objDALPaySick.UpdateRow(vdrPaySick);
                }
                else
                {
                    // False means the validator rejected the update; nothing was sent to the
                    // database.
                    blnRtn = false;
                }
            }
            catch (SqlException e)
            {
                blnRtn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }

            return blnRtn;
        }



        /// <summary>
        /// Updates a row of data using an Open SqlConnection and SQLTransaction.
        /// </summary>
        /// <param name="vdrPaySick">The required Data as a row to carry the data.</param>
        /// <param name="rcnn">Sql Open Connection</param>
        /// <param name="rtrn">Sql Open Transaction</param>
        public bool UpdateRow(dstPaySick.tblPaySickRow vdrPaySick, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRtn = true;
            clsDALPaySick objDALPaySick = new clsDALPaySick();
            clsPaySickValidate objValidate = new clsPaySickValidate();

            try
            {
                // Same validation gate, with the update sent on the caller's rcnn and rtrn so it
                // becomes part of that open transaction.
                if (objValidate.ValidatePaySick(vdrPaySick, ref rlsBLLMessage))
                {
                    // Update row
                    blnRtn = objDALPaySick.UpdateRow(vdrPaySick, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (SqlException e)
            {
                blnRtn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }

            return blnRtn;
        }



        /// <summary>
        /// Upsert by key that calls the data layer directly, without running clsPaySickValidate
        /// first.
        /// </summary>
        public bool SaveRow(dstPaySick.tblPaySickRow vdrPaySick, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;
            clsDALPaySick objDALPaySick = new clsDALPaySick();

            try
            {
                // A positive lngPKPaySick, such as 7, means the row already exists and is updated;
                // 0 or below means a new row, and InsertRow receives rintPKRowJustInserted by
                // reference.
                if (vdrPaySick.lngPKPaySick > 0)
                {
                    // Update
                    blnRtn = objDALPaySick.UpdateRow(vdrPaySick);
                }
                else
                {
                    blnRtn = objDALPaySick.InsertRow(vdrPaySick, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException e)
            {
                blnRtn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }


            return blnRtn;
        }


        /// <summary>
        /// Transactional version of SaveRow: the same key test, with both the update and the insert
        /// sent through the caller's rcnn and rtrn.
        /// </summary>
        public bool SaveRow(dstPaySick.tblPaySickRow vdrPaySick, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRtn = true;
            clsDALPaySick objDALPaySick = new clsDALPaySick();

            try
            {
                // The key test decides which data-layer call joins the transaction; a row with key
                // 0 is inserted, a row with key 12 is updated.
                if (vdrPaySick.lngPKPaySick > 0)
                {
                    // Update
                    blnRtn = objDALPaySick.UpdateRow(vdrPaySick, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRtn = objDALPaySick.InsertRow(vdrPaySick, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException e)
            {
                blnRtn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }


            return blnRtn;
        }



        /// <summary>
        /// vintFK goes to SelectByFKPay, which fills rdtPaySick; the foreign-key column it matches
        /// is set in the data layer.
        /// </summary>
        public bool GetRowsByFKPay(int vintFK, ref dstPaySick.tblPaySickDataTable rdtPaySick)
        {
            bool blnRtn = true;
            clsDALPaySick objDALPaySick = new clsDALPaySick();

            try
            {
                blnRtn = objDALPaySick.SelectByFKPay(vintFK, ref rdtPaySick);
            }
            catch (SqlException e)
            {
                blnRtn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }

            return blnRtn;
        }


        /// <summary>
        /// Deletes through DeleteByFKPay with vintFK and returns that call's bool; exceptions from
        /// it are rethrown unchanged in type.
        /// </summary>
        public bool DeleteRowsByFKPay(int vintFK)
        {
            bool blnRtn = true;
            clsDALPaySick objDALPaySick = new clsDALPaySick();

            try
            {
                blnRtn = objDALPaySick.DeleteByFKPay(vintFK);
            }
            catch (SqlException e)
            {
                blnRtn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }

            return blnRtn;
        }


  }
}
