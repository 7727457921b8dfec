/*
 * Business-layer wrapper for the PaySMP table. Each public method builds a fresh clsDALPaySMP,
 * forwards its arguments and hands back the data layer's bool. InsertRow and UpdateRow first pass
 * the row and the caller's message list to clsPaySMPValidate, and they reach the database only
 * when that returns true. SaveRow picks update or insert from the row's key and has no validation
 * step. Overloads taking a SqlConnection and SqlTransaction pass them through so several writes
 * can share one transaction the caller opens and finishes.
 */
using BELNETIX;
using System;
using System.Collections.Generic;
using System.Data.SqlClient;

namespace CALDATIX
{
    /// <summary>
    /// Holds no fields, so calls share no state and can come in any order; every method creates its
    /// own data-layer object, and the write methods also create their own validator.
    /// </summary>
    public class clsPaySMP
    {
        /// <summary>
        /// Looks up one row by primary key through the data layer's SelectRow, which fills the
        /// table passed by reference; the bool returned is exactly what SelectRow reports.
        /// </summary>
        public bool GetPaySMPRow(int vintPK, ref dstPaySMP.tblPaySMPDataTable rdtPaySMP)
        {
            bool blnRtn = true;
            clsDALPaySMP objDALPaySMP = new clsDALPaySMP();

            try
            {
                blnRtn = objDALPaySMP.SelectRow(vintPK, ref rdtPaySMP);
            }
            catch (SqlException e)
            {
                // Errors are never swallowed: both catch blocks rethrow, so a caller gets either
                // the data layer's bool or an exception, and a database failure never shows up as
                // a plain false.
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
        /// Fills the caller's table through SelectRows, which takes no filter argument; which rows
        /// arrive is decided in the data layer.
        /// </summary>
        public bool GetPaySMPRows(ref dstPaySMP.tblPaySMPDataTable rdtPaySMP)
        {
            bool blnRtn = true;
            clsDALPaySMP objDALPaySMP = new clsDALPaySMP();

            try
            {
                blnRtn = objDALPaySMP.SelectRows(ref rdtPaySMP);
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
        /// Removes the row whose primary key is vintPK via DeleteRow; whatever DeleteRow returns
        /// for a key that matches nothing is passed back unchanged.
        /// </summary>
        public bool DeletePaySMPRow(int vintPK)
        {
            bool blnRtn = true;
            clsDALPaySMP objDALPaySMP = new clsDALPaySMP();

            try
            {
                blnRtn = objDALPaySMP.DeleteRow(vintPK);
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
        /// Calls DeleteRows with no key argument, so the scope of the delete is set entirely by the
        /// data layer.
        /// </summary>
        public bool DeletePaySMPRows()
        {
            bool blnRtn = true;
            clsDALPaySMP objDALPaySMP = new clsDALPaySMP();

            try
            {
                blnRtn = objDALPaySMP.DeleteRows();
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
        /// <param name="vdrPaySMP">The required Data as a row to carry the data.</param>
        public bool InsertRow(dstPaySMP.tblPaySMPRow vdrPaySMP, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;
            clsDALPaySMP objDALPaySMP = new clsDALPaySMP();
            clsPaySMPValidate objValidate = new clsPaySMPValidate();

            try
            {
                // Validation gates the write: when ValidatePaySMP returns false the data layer's
                // InsertRow is never called, nothing is written and rintPKRowJustInserted keeps
                // the value it came in with.
                if (objValidate.ValidatePaySMP(vdrPaySMP, ref rlsBLLMessage))
                {
                    // Insert
                    blnRtn = objDALPaySMP.InsertRow(vdrPaySMP, ref rintPKRowJustInserted);
                
                }
                else
                {
                    // A false here means the validator rejected the row; any reasons it recorded
                    // are in rlsBLLMessage, which it received by reference.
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


            // True only when validation passed and the data layer then reported a successful
            // insert.
            return blnRtn;
        }


        /// <summary>
        /// Inserts a New row using an Open SqlConnection and SQLTransaction
        /// </summary>
        /// <param name="vdrPaySMP">The required Data as a row to carry the data.</param>
        /// <param name="rcnn">Sql Open Connection</param>
        /// <param name="rtrn">Sql Open Transaction</param>
        public bool InsertRow(dstPaySMP.tblPaySMPRow vdrPaySMP, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRtn = true;
            clsDALPaySMP objDALPaySMP = new clsDALPaySMP();
            clsPaySMPValidate objValidate = new clsPaySMPValidate();

            try
            {
                // Validation runs before any database work, so a rejected row adds nothing to the
                // transaction; this method neither commits nor rolls back, which stays with
                // whoever owns rtrn.
                if (objValidate.ValidatePaySMP(vdrPaySMP, ref rlsBLLMessage))
                {
                    // Insert
                    blnRtn = objDALPaySMP.InsertRow(vdrPaySMP, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                
                }
                else
                {
                    // Returning false without throwing leaves the caller free to decide whether to
                    // roll back the shared transaction.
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
        /// <param name="vdrPaySMP">The required Data as a row to carry the data.</param>
        public bool UpdateRow(dstPaySMP.tblPaySMPRow vdrPaySMP, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;
            clsDALPaySMP objDALPaySMP = new clsDALPaySMP();
            clsPaySMPValidate objValidate = new clsPaySMPValidate();

            try
            {
                // Only a row accepted by ValidatePaySMP reaches the data layer's UpdateRow, which
                // takes just the row, so the record it targets comes from the row's own values.
                if (objValidate.ValidatePaySMP(vdrPaySMP, ref rlsBLLMessage))
                {
                    // Update row
                    blnRtn = objDALPaySMP.UpdateRow(vdrPaySMP);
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
        /// Updates a row of data using an Open SqlConnection and SQLTransaction.
        /// </summary>
        /// <param name="vdrPaySMP">The required Data as a row to carry the data.</param>
        /// <param name="rcnn">Sql Open Connection</param>
        /// <param name="rtrn">Sql Open Transaction</param>
        public bool UpdateRow(dstPaySMP.tblPaySMPRow vdrPaySMP, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRtn = true;
            clsDALPaySMP objDALPaySMP = new clsDALPaySMP();
            clsPaySMPValidate objValidate = new clsPaySMPValidate();

            try
            {
                // Same gate as the plain update, but the data-layer call reuses rcnn and rtrn, so
                // the update becomes part of the caller's open transaction.
                if (objValidate.ValidatePaySMP(vdrPaySMP, ref rlsBLLMessage))
                {
                    // Update row
                    blnRtn = objDALPaySMP.UpdateRow(vdrPaySMP, ref rcnn, ref rtrn);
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
        /// Chooses update or insert from the row's key and goes straight to the data layer, with no
        /// validation step before the write.
        /// </summary>
        public bool SaveRow(dstPaySMP.tblPaySMPRow vdrPaySMP, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;
            clsDALPaySMP objDALPaySMP = new clsDALPaySMP();

            try
            {
                // A positive lngPKPaySMP, for example 42, sends the row to UpdateRow and leaves
                // rintPKRowJustInserted untouched; 0 or a negative value sends it to InsertRow,
                // passing rintPKRowJustInserted by reference.
                if (vdrPaySMP.lngPKPaySMP > 0)
                {
                    // Update
                    blnRtn = objDALPaySMP.UpdateRow(vdrPaySMP);
                }
                else
                {
                    blnRtn = objDALPaySMP.InsertRow(vdrPaySMP, ref rintPKRowJustInserted);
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


        public bool SaveRow(dstPaySMP.tblPaySMPRow vdrPaySMP, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRtn = true;
            clsDALPaySMP objDALPaySMP = new clsDALPaySMP();

            try
            {
                // Same key test as the SaveRow above, but both branches write on the caller's rcnn
                // and rtrn, so the write joins the caller's transaction.
                if (vdrPaySMP.lngPKPaySMP > 0)
                {
                    // Update
                    blnRtn = objDALPaySMP.UpdateRow(vdrPaySMP, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRtn = objDALPaySMP.InsertRow(vdrPaySMP, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
        /// Passes vintFK to SelectByFKPay, which fills rdtPaySMP; the column it filters on is
        /// defined in the data layer.
        /// </summary>
        public bool GetRowsByFKPay(int vintFK, ref dstPaySMP.tblPaySMPDataTable rdtPaySMP)
        {
            bool blnRtn = true;
            clsDALPaySMP objDALPaySMP = new clsDALPaySMP();

            try
            {
                blnRtn = objDALPaySMP.SelectByFKPay(vintFK, ref rdtPaySMP);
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
        /// Deletes through DeleteByFKPay using vintFK; the result is the data layer's bool, and any
        /// exception from it is rethrown.
        /// </summary>
        public bool DeleteRowsByFKPay(int vintFK)
        {
            bool blnRtn = true;
            clsDALPaySMP objDALPaySMP = new clsDALPaySMP();

            try
            {
                blnRtn = objDALPaySMP.DeleteByFKPay(vintFK);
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
