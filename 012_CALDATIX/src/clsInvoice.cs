/*
 * Business-layer operations on invoice rows, all built the same way: each method makes its own new
 * clsDALInvoice, calls one of its methods, and returns the bool it gives back. Insert and update
 * first run clsInvoiceValidate.ValidateInvoice, which receives the caller's message list, and
 * reach the data layer only when it returns true. Overloads taking a SqlConnection and
 * SqlTransaction by ref hand them straight on, so several calls can share one connection and
 * transaction that the caller opens and ends. SaveRow picks update or insert from the primary key.
 * Every catch block rethrows, so failures reach the caller as exceptions rather than as a false
 * result.
 */
using System;
using System.Collections.Generic;
using BELNETIX;
using System.Data.SqlClient;

namespace CALDATIX
{
    /// <summary>
    /// Holds no fields, so an instance carries no state between calls and any method can be called
    /// on its own, in any order.
    /// </summary>
    public class clsInvoice
    {

        #region SELECT

        /// <summary>
        /// Loads one invoice by primary key into the caller's typed table, which is passed by ref
        /// and handed unchanged to SelectRow; the result is whatever SelectRow returns.
        /// </summary>
        public bool GetInvoiceRow(int vintPK,
                                      ref dstInvoice.tblInvoiceDataTable rdtInvoice)
        {
            // The initial true is always replaced by the data-layer result inside the try block,
            // or the method leaves by an exception, so it is never what a call returns.
            bool blnReturn = true;
            clsDALInvoice objDALInvoice = new clsDALInvoice();

            try
            {
                blnReturn = objDALInvoice.SelectRow(vintPK, ref rdtInvoice);
            }
            catch (SqlException sqlEx)
            {
                blnReturn = false;
                // Setting false here does not reach the caller, because the exception is rethrown
                // at once; callers must catch SqlException and other exceptions themselves.
                throw sqlEx;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return (blnReturn);
        }


        /// <summary>
        /// Loads invoice rows through SelectRows into the caller's table; this method applies no
        /// key or filter of its own.
        /// </summary>
        public bool GetInvoiceRows(ref dstInvoice.tblInvoiceDataTable rdtInvoice)
        {
            bool blnReturn = true;
            clsDALInvoice objDALInvoice = new clsDALInvoice();

            try
            {
                blnReturn = objDALInvoice.SelectRows(ref rdtInvoice);
            }
            catch (SqlException sqlEx)
            {
                blnReturn = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return (blnReturn);
        }


        //************************************************************************************

        #endregion SELECT






        #region DELETE

        public bool DeleteInvoiceRow(int vintPK)
        {
            bool blnReturn = true;
            clsDALInvoice objDALInvoice = new clsDALInvoice();

            try
            {
                // Deletes by primary key with no validation and no message list, so a refusal can
                // only show up as a false return or an exception.
                blnReturn = objDALInvoice.DeleteRow(vintPK);
            }
            catch (SqlException sqlEx)
            {
                blnReturn = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return (blnReturn);
        }


        /// <summary>
        /// Passes no key or filter to DeleteRows, so nothing in this method limits which rows the
        /// data layer removes.
        /// </summary>
        public bool DeleteInvoiceRows()
        {
            bool blnReturn = true;
            clsDALInvoice objDALInvoice = new clsDALInvoice();

            try
            {
                blnReturn = objDALInvoice.DeleteRows();
            }
            catch (SqlException sqlEx)
            {
                blnReturn = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return (blnReturn);
        }


        //************************************************************************************

        #endregion DELETE






        #region INSERT

        public bool InsertRow(dstInvoice.tblInvoiceRow vdrInvoice,
                                  ref int rintPKRowJustInserted,
                                  ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Validation runs before any database call; when it fails the data layer is never
            // reached, rintPKRowJustInserted keeps whatever value the caller passed in, and the
            // reasons are left in rlsBLLMessage.
            bool blnReturn = true;
            clsDALInvoice objDALInvoice = new clsDALInvoice();
            clsInvoiceValidate objInvoiceValidate = new clsInvoiceValidate();

            try
            {
                if (objInvoiceValidate.ValidateInvoice(vdrInvoice,
                                                               ref rlsBLLMessage))
                {
                    // The ref key is handed to the data layer, which is the only place on this
                    // path where it can be changed.
                    blnReturn = objDALInvoice.InsertRow(vdrInvoice, ref rintPKRowJustInserted);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException sqlEx)
            {
                blnReturn = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return (blnReturn);
        }


        /// <summary>
        /// Same steps as the InsertRow above, but inside a caller-owned connection and transaction;
        /// a failed validation returns false without touching rcnn or rtrn, leaving the caller to
        /// decide whether to roll back.
        /// </summary>
        public bool InsertRow(dstInvoice.tblInvoiceRow vdrInvoice,
                                  ref int rintPKRowJustInserted,
                                  ref List<clsBLLMessage> rlsBLLMessage,
                                  ref SqlConnection rcnn,
                                  ref SqlTransaction rtrn)
        {
            bool blnReturn = true;
            clsDALInvoice objDALInvoice = new clsDALInvoice();
            clsInvoiceValidate objInvoiceValidate = new clsInvoiceValidate();

            try
            {
                if (objInvoiceValidate.ValidateInvoice(vdrInvoice,
                                                               ref rlsBLLMessage))
                {
                    // rcnn and rtrn are passed on by ref; nothing in this class opens, commits,
                    // rolls back or disposes them.
                    blnReturn = objDALInvoice.InsertRow(vdrInvoice,
                                                              ref rintPKRowJustInserted,
                                                              ref rcnn,
                                                              ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException sqlEx)
            {
                blnReturn = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return (blnReturn);
        }


        //************************************************************************************

        #endregion INSERT






        #region UPDATE

        public bool UpdateRow(dstInvoice.tblInvoiceRow vdrInvoice,
                                  ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            clsDALInvoice objDALInvoice = new clsDALInvoice();
            clsInvoiceValidate objInvoiceValidate = new clsInvoiceValidate();

            try
            {
                // Update runs the same validator as insert, so the same messages can appear on
                // either path.
                if (objInvoiceValidate.ValidateInvoice(vdrInvoice,
                    ref rlsBLLMessage))
                {
                    blnReturn = objDALInvoice.UpdateRow(vdrInvoice);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException sqlEx)
            {
                blnReturn = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return (blnReturn);
        }


        /// <summary>
        /// Transactional form of UpdateRow: rcnn and rtrn are handed to the data layer only after
        /// validation succeeds.
        /// </summary>
        public bool UpdateRow(dstInvoice.tblInvoiceRow vdrInvoice,
                                  ref List<clsBLLMessage> rlsBLLMessage,
                                  ref SqlConnection rcnn,
                                  ref SqlTransaction rtrn)
        {
            bool blnReturn = true;
            clsDALInvoice objDALInvoice = new clsDALInvoice();
            clsInvoiceValidate objInvoiceValidate = new clsInvoiceValidate();

            try
            {
                if (objInvoiceValidate.ValidateInvoice(
                    vdrInvoice, ref rlsBLLMessage))
                {
                    blnReturn = objDALInvoice.UpdateRow(vdrInvoice, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException sqlEx)
            {
                blnReturn = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return (blnReturn);
        }


        //************************************************************************************

        #endregion UPDATE






        #region SAVE

        /// <summary>
        /// Saves a row.
        /// If the PK is greater than zero, then it does a UPDATE.
        /// Otherwise it does a INSERT.
        /// </summary>
        /// <param name="vdrInvoice"></param>
        /// <param name="rintPKRowJustInserted"></param>
        /// <param name="rlsBLLMessage"></param>
        /// <returns></returns>
        public bool SaveRow(dstInvoice.tblInvoiceRow vdrInvoice,
                                ref int rintPKRowJustInserted,
                                ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            clsDALInvoice objDALInvoice = new clsDALInvoice();

            try
            {
                // Any key above zero counts as an existing row: lngPKInvoice 12 goes to UpdateRow
                // and leaves rintPKRowJustInserted as the caller set it, while 0 or -1 goes to
                // InsertRow. This path calls the data layer directly, without the ValidateInvoice
                // step that InsertRow and UpdateRow run first.
                if (vdrInvoice.lngPKInvoice > 0)
                {
                    blnReturn = objDALInvoice.UpdateRow(vdrInvoice);
                }
                else
                {
                    blnReturn = objDALInvoice.InsertRow(vdrInvoice,
                                                              ref rintPKRowJustInserted);
                }
            }
            catch (SqlException sqlEx)
            {
                blnReturn = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return (blnReturn);
        }


        /// <summary>
        /// Transactional form of SaveRow, with the same key test; rcnn and rtrn go to whichever of
        /// UpdateRow or InsertRow the key selects.
        /// </summary>
        public bool SaveRow(dstInvoice.tblInvoiceRow vdrInvoice,
                                ref int rintPKRowJustInserted,
                                ref List<clsBLLMessage> rlsBLLMessage,
                                ref SqlConnection rcnn,
                                ref SqlTransaction rtrn)
        {
            bool blnReturn = true;
            clsDALInvoice objDALInvoice = new clsDALInvoice();

            try
            {
                if (vdrInvoice.lngPKInvoice > 0)
                {
                    blnReturn = objDALInvoice.UpdateRow(vdrInvoice, ref rcnn, ref rtrn);
                }
                else
                {
                    // A new row's key comes back through rintPKRowJustInserted only on this
                    // branch; the update branch leaves it untouched.
                    blnReturn = objDALInvoice.InsertRow(vdrInvoice,
                                                              ref rintPKRowJustInserted,
                                                              ref rcnn,
                                                              ref rtrn);
                }
            }
            catch (SqlException sqlEx)
            {
                blnReturn = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return (blnReturn);
        }


        //************************************************************************************

        #endregion SAVE






        #region SELECT BY FOREIGN KEY

        public bool GetRowsByFKCompany(int vintFK,
                                           ref dstInvoice.tblInvoiceDataTable rdtInvoice)
        {
            bool blnReturn = true;
            clsDALInvoice objDALInvoice = new clsDALInvoice();

            try
            {
                // Loads invoices for one company key by passing vintFK to SelectByFKCompany; how
                // rows are matched is left to the data layer.
                blnReturn = objDALInvoice.SelectByFKCompany(vintFK, ref rdtInvoice);
            }
            catch (SqlException sqlEx)
            {
                blnReturn = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return (blnReturn);
        }


        /// <summary>
        /// Customer counterpart of GetRowsByFKCompany, passing vintFK to SelectByFKCustomer and
        /// filling the caller's table.
        /// </summary>
        public bool GetRowsByFKCustomer(int vintFK,
                                            ref dstInvoice.tblInvoiceDataTable rdtInvoice)
        {
            bool blnReturn = true;
            clsDALInvoice objDALInvoice = new clsDALInvoice();

            try
            {
                blnReturn = objDALInvoice.SelectByFKCustomer(vintFK, ref rdtInvoice);
            }
            catch (SqlException sqlEx)
            {
                blnReturn = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return (blnReturn);
        }


        //************************************************************************************

        #endregion SELECT BY FOREIGN KEY





        #region DELETE BY FOREIGN KEY

        public bool DeleteRowsByFKCompany(int vintFK)
        {
            bool blnReturn = true;
            clsDALInvoice objDALInvoice = new clsDALInvoice();

            try
            {
                // Deletes by company key through DeleteByFKCompany, with no validation and no
                // message list, so only the bool or an exception reports the outcome.
                blnReturn = objDALInvoice.DeleteByFKCompany(vintFK);
            }
            catch (SqlException sqlEx)
            {
                blnReturn = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return (blnReturn);
        }


        /// <summary>
        /// Customer counterpart of DeleteRowsByFKCompany, passing vintFK to DeleteByFKCustomer with
        /// the same rethrow behaviour.
        /// </summary>
        public bool DeleteRowsByFKCustomer(int vintFK)
        {
            bool blnReturn = true;
            clsDALInvoice objDALInvoice = new clsDALInvoice();

            try
            {
                blnReturn = objDALInvoice.DeleteByFKCustomer(vintFK);
            }
            catch (SqlException sqlEx)
            {
                blnReturn = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return (blnReturn);
        }


        //************************************************************************************

        #endregion DELETE BY FOREIGN KEY


    }
}
