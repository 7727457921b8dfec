/*
 * Business-layer wrapper for invoice detail rows. Each method creates its own clsDALInvoiceDetail,
 * forwards its arguments to one DAL method and returns that method's bool, so no state is shared
 * between calls. InsertRow, UpdateRow and both SaveRow overloads call clsInvoiceDetailValidate
 * before any write. Each write has an overload that runs on the caller's SqlConnection and
 * SqlTransaction without opening, committing or rolling them back. Reads and deletes can also be
 * keyed by any of five foreign keys, each mapped to its own DAL method, and every failure reaches
 * the caller as a rethrown exception.
 */
using CALDATIX;
using BELNETIX;
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Linq;

namespace CALDATIX
{
    /// <summary>
    /// Holds no fields, so instances are interchangeable. Every result depends only on the
    /// arguments and on the DAL and validator objects each method creates.
    /// </summary>
    public class clsInvoiceDetail
    {
        // --------------------------------------------------
        // Get Published
        // --------------------------------------------------
        public bool GetInvoiceDetailRow(int vintPK, ref dstInvoiceDetail.tblInvoiceDetailDataTable rdtInvoiceDetail)
        {
            // declare output variable
            bool _blnReturn = true;

            // vintPK goes to SelectRow unchecked, so 0 or a negative key is handled entirely by
            // the DAL.
            clsDALInvoiceDetail _clsDALInvoiceDetail = new clsDALInvoiceDetail();

            try
            {
                // ---------------------------
                // Select row from database
                // ---------------------------
                _blnReturn = _clsDALInvoiceDetail.SelectRow(vintPK, ref rdtInvoiceDetail);
            }
            catch (SqlException sqlexc)
            {
                _blnReturn = false;

                throw sqlexc;
            }
            catch (Exception exc)
            {
                _blnReturn = false;

                throw exc;
            }

            // return output variable
            return _blnReturn;
        }


        /// <summary>
        /// SelectRows gets only the table, passed by ref so that whatever the DAL puts there
        /// reaches the caller. No filter is applied at this layer.
        /// </summary>
        public bool GetInvoiceDetailRows(ref dstInvoiceDetail.tblInvoiceDetailDataTable rdtInvoiceDetail)
        {
            // declare output variable
            bool _blnReturn = true;

            clsDALInvoiceDetail _clsDALInvoiceDetail = new clsDALInvoiceDetail();

            try
            {
                // ---------------------------
                // Select row into dataset 
                //    from database
                // ---------------------------
                _blnReturn = _clsDALInvoiceDetail.SelectRows(ref rdtInvoiceDetail);
            }
            catch (SqlException sqlexc)
            {
                _blnReturn = false;

                throw sqlexc;
            }
            catch (Exception exc)
            {
                _blnReturn = false;

                throw exc;
            }

            // return output variable
            return _blnReturn;
        }

        /// <summary>
        /// The bool comes from DeleteRow, so whether deleting a key that matches no row counts as
        /// success is decided in the DAL.
        /// </summary>
        public bool DeleteInvoiceDetailRow(int vintPK)
        {
            // declare output variable
            bool _blnReturn = true;

            clsDALInvoiceDetail _clsDALInvoiceDetail = new clsDALInvoiceDetail();

            try
            {
                // ---------------------------
                // Delete row from database
                // ---------------------------
                _blnReturn = _clsDALInvoiceDetail.DeleteRow(vintPK);
            }
            catch (SqlException sqlexc)
            {
                _blnReturn = false;

                throw sqlexc;
            }
            catch (Exception exc)
            {
                _blnReturn = false;

                throw exc;
            }

            // return output variable
            return _blnReturn;
        }

        /// <summary>
        /// Takes no key or filter. The scope of the delete is whatever DeleteRows does, and a
        /// caller cannot narrow it from here.
        /// </summary>
        public bool DeleteInvoiceDetailRows()
        {
            // declare output variable
            bool _blnReturn = true;

            clsDALInvoiceDetail _clsDALInvoiceDetail = new clsDALInvoiceDetail();

            try
            {
                // ---------------------------
                // Delete rows from database
                // ---------------------------
                _blnReturn = _clsDALInvoiceDetail.DeleteRows();
            }
            catch (SqlException sqlexc)
            {
                _blnReturn = false;

                throw sqlexc;
            }
            catch (Exception exc)
            {
                _blnReturn = false;

                throw exc;
            }

            // return output variable
            return _blnReturn;
        }

        // --------------------------------------------------
        // Insert Published
        // --------------------------------------------------
        public bool InsertRow(dstInvoiceDetail.tblInvoiceDetailRow vdrInvoiceDetail, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // declare output variable
            bool _blnReturn = true;

            clsDALInvoiceDetail _clsDALInvoiceDetail = new clsDALInvoiceDetail();

            // The validator is consulted before the DAL, so a row that fails produces no insert.
            // What counts as failure is decided by ValidateInvoiceDetail from the row and
            // rlsBLLMessage.
            clsInvoiceDetailValidate _clsInvoiceDetailValidate = new clsInvoiceDetailValidate();

            try
            {
                // ----------------------------
                // Validate Record
                // ----------------------------
                if (_clsInvoiceDetailValidate.ValidateInvoiceDetail(vdrInvoiceDetail, ref rlsBLLMessage) == true)
                {
                    // ---------------------------
                    // Insert row into database
                    // ---------------------------
                    _blnReturn = _clsDALInvoiceDetail.InsertRow(vdrInvoiceDetail, ref rintPKRowJustInserted);
                }
                else
                {
                    // On this path rintPKRowJustInserted keeps the caller's value, so callers
                    // should check the return value before using it as a new key.
                    _blnReturn = false;
                }
            }
            catch (SqlException sqlexc)
            {
                _blnReturn = false;

                throw sqlexc;
            }
            catch (Exception exc)
            {
                _blnReturn = false;

                // Failures from either the validator or the DAL are rethrown, never converted to
                // false.
                throw exc;
            }

            // return output variable
            return _blnReturn;
        }
        /// <summary>
        /// Transactional insert. rcnn and rtrn are passed by ref through to the DAL and stay owned
        /// by the caller, who must commit or roll back whatever the result.
        /// </summary>
        public bool InsertRow(dstInvoiceDetail.tblInvoiceDetailRow vdrInvoiceDetail, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // declare output variable
            bool _blnReturn = true;

            clsDALInvoiceDetail _clsDALInvoiceDetail = new clsDALInvoiceDetail();
            
            clsInvoiceDetailValidate _clsInvoiceDetailValidate = new clsInvoiceDetailValidate();

            try
            {
                // ----------------------------
                // Validate Record
                // ----------------------------
                if (_clsInvoiceDetailValidate.ValidateInvoiceDetail(vdrInvoiceDetail, ref rlsBLLMessage) == true)
                {
                    // ---------------------------
                    // Insert row into database
                    // ---------------------------
                    _blnReturn = _clsDALInvoiceDetail.InsertRow(vdrInvoiceDetail, ref rintPKRowJustInserted, 
                                                          ref rcnn, ref rtrn);
                }
                else
                {
                    // Nothing is sent on rtrn when validation fails, so earlier work in the same
                    // transaction is left pending for the caller.
                    _blnReturn = false;
                }
            }
            catch (SqlException sqlexc)
            {
                _blnReturn = false;

                throw sqlexc;
            }
            catch (Exception exc)
            {
                _blnReturn = false;

                throw exc;
            }

            // return output variable
            return _blnReturn;
        }

        // --------------------------------------------------
        // Update Published
        // --------------------------------------------------
        public bool UpdateRow(dstInvoiceDetail.tblInvoiceDetailRow vdrInvoiceDetail, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // declare output variable
            bool _blnReturn = true;

            clsDALInvoiceDetail _clsDALInvoiceDetail = new clsDALInvoiceDetail();

            // UpdateRow passes only the row to the DAL, so the record to change must be identified
            // from vdrInvoiceDetail itself.
            clsInvoiceDetailValidate _clsInvoiceDetailValidate = new clsInvoiceDetailValidate();

            try
            {
                // ----------------------------
                // Validate Record
                // ----------------------------
                if (_clsInvoiceDetailValidate.ValidateInvoiceDetail(vdrInvoiceDetail, ref rlsBLLMessage) == true)
                {
                    // ---------------------------
                    // Update row into database
                    // ---------------------------
                    _blnReturn = _clsDALInvoiceDetail.UpdateRow(vdrInvoiceDetail);
                }
                else
                {
                    // A failed check returns false with no database call.
                    _blnReturn = false;
                }
            }
            catch (SqlException sqlexc)
            {
                _blnReturn = false;

                throw sqlexc;
            }
            catch (Exception exc)
            {
                _blnReturn = false;

                throw exc;
            }

            // return output variable
            return _blnReturn;
        }
        /// <summary>
        /// Transactional update. It validates first and then uses the caller's connection and
        /// transaction without opening, committing or rolling them back.
        /// </summary>
        public bool UpdateRow(dstInvoiceDetail.tblInvoiceDetailRow vdrInvoiceDetail, ref List<clsBLLMessage> rlsBLLMessage, 
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // declare output variable
            bool _blnReturn = true;

            clsDALInvoiceDetail _clsDALInvoiceDetail = new clsDALInvoiceDetail();

            clsInvoiceDetailValidate _clsInvoiceDetailValidate = new clsInvoiceDetailValidate();

            try
            {
                // ----------------------------
                // Validate Record
                // ----------------------------
                if (_clsInvoiceDetailValidate.ValidateInvoiceDetail(vdrInvoiceDetail, ref rlsBLLMessage) == true)
                {
                    // ---------------------------
                    // Update row into database
                    // ---------------------------
                    _blnReturn = _clsDALInvoiceDetail.UpdateRow(vdrInvoiceDetail, 
                                                          ref rcnn, ref rtrn);
                }
                else
                {
                    // The transaction is untouched on this path, so the caller decides whether a
                    // failed check should roll back other work.
                    _blnReturn = false;
                }
            }
            catch (SqlException sqlexc)
            {
                _blnReturn = false;

                throw sqlexc;
            }
            catch (Exception exc)
            {
                _blnReturn = false;

                throw exc;
            }

            // return output variable
            return _blnReturn;
        }

        // --------------------------------------------------
        // Save Published
        // --------------------------------------------------
        public bool SaveRow(dstInvoiceDetail.tblInvoiceDetailRow vdrInvoiceDetail, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // declare output variable
            bool _blnReturn = true;

            // Like InsertRow and UpdateRow, SaveRow validates the row first, which reads and
            // fills rlsBLLMessage.
            clsDALInvoiceDetail _clsDALInvoiceDetail = new clsDALInvoiceDetail();

            // The validator is built before the try block. It is called inside the try, so its
            // exceptions are rethrown like DAL errors.
            clsInvoiceDetailValidate _clsInvoiceDetailValidate = new clsInvoiceDetailValidate();

            try
            {
                // Validation comes before the key test, so a failed check stops both update and
                // insert. Traces: an invalid row returns false with no DAL call. A valid row with
                // key 15 calls UpdateRow and leaves rintPKRowJustInserted untouched. A valid row
                // with key 0 or below calls InsertRow, which receives rintPKRowJustInserted by
                // ref.
                if (_clsInvoiceDetailValidate.ValidateInvoiceDetail(vdrInvoiceDetail, ref rlsBLLMessage) == false)
                {
                    // Validation failed, so nothing is written.
                    _blnReturn = false;
                }
                else if (vdrInvoiceDetail.lngPKInvoiceDetail > 0)
                {
                    // ---------------------------
                    // Update row into database
                    // ---------------------------
                    _blnReturn = _clsDALInvoiceDetail.UpdateRow(vdrInvoiceDetail);
                }
                else
                {
                    // ---------------------------
                    // Insert row into database
                    // ---------------------------
                    _blnReturn = _clsDALInvoiceDetail.InsertRow(vdrInvoiceDetail, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException sqlexc)
            {
                _blnReturn = false;

                throw sqlexc;
            }
            catch (Exception exc)
            {
                _blnReturn = false;

                // As elsewhere in this class, the caller sees an exception rather than a false
                // result.
                throw exc;
            }

            // return output variable
            return _blnReturn;
        }
        /// <summary>
        /// Transactional SaveRow. It validates first and uses the same key rule to choose between
        /// update and insert on the caller's transaction.
        /// </summary>
        public bool SaveRow(dstInvoiceDetail.tblInvoiceDetailRow vdrInvoiceDetail, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, 
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // declare output variable
            bool _blnReturn = true;

            // This overload makes the same three-way choice as the plain SaveRow, but on rcnn and
            // rtrn.
            clsDALInvoiceDetail _clsDALInvoiceDetail = new clsDALInvoiceDetail();

            clsInvoiceDetailValidate _clsInvoiceDetailValidate = new clsInvoiceDetailValidate();

            try
            {
                // Example: a row with key 7 that passes validation goes to the transactional
                // UpdateRow, and a key of -3 goes to the transactional InsertRow.
                if (_clsInvoiceDetailValidate.ValidateInvoiceDetail(vdrInvoiceDetail, ref rlsBLLMessage) == false)
                {
                    // rintPKRowJustInserted and rtrn stay exactly as the caller passed them, and
                    // no statement runs on the connection.
                    _blnReturn = false;
                }
                else if (vdrInvoiceDetail.lngPKInvoiceDetail > 0)
                {
                    // ---------------------------
                    // Update row into database
                    // ---------------------------
                    _blnReturn = _clsDALInvoiceDetail.UpdateRow(vdrInvoiceDetail, 
                                                          ref rcnn, ref rtrn);
                }
                else
                {
                    // ---------------------------
                    // Insert row into database
                    // ---------------------------
                    _blnReturn = _clsDALInvoiceDetail.InsertRow(vdrInvoiceDetail, ref rintPKRowJustInserted, 
                                                          ref rcnn, ref rtrn);
                }
            }
            catch (SqlException sqlexc)
            {
                _blnReturn = false;

                throw sqlexc;
            }
            catch (Exception exc)
            {
                _blnReturn = false;

                // The caller's transaction is not rolled back here before the exception
                // propagates; that remains the caller's job.
                throw exc;
            }

            // return output variable
            return _blnReturn;
        }



        // --------------------------------------------------
        // Foreign Key Select Published
        // --------------------------------------------------
        public bool GetRowsByFKInvoice(int vintFK, ref dstInvoiceDetail.tblInvoiceDetailDataTable rdtInvoiceDetail)
        {
            // declare output variable
            bool _blnReturn = true;

            // Reads rows by the invoice foreign key into the caller's table. vintFK is forwarded
            // without a range check.
            clsDALInvoiceDetail _clsDALInvoiceDetail = new clsDALInvoiceDetail();

            try
            {
                // ---------------------------
                // Select rows from database
                // ---------------------------
                _blnReturn = _clsDALInvoiceDetail.SelectByFKInvoice(vintFK, ref rdtInvoiceDetail);
            }
            catch (SqlException sqlexc)
            {
                _blnReturn = false;

                throw sqlexc;
            }
            catch (Exception exc)
            {
                _blnReturn = false;

                throw exc;
            }

            // return output variable
            return _blnReturn;
        }

        /// <summary>
        /// Same pattern as GetRowsByFKInvoice but routed to SelectByFKEmployee. The table passed by
        /// ref carries the DAL's result back to the caller.
        /// </summary>
        public bool GetRowsByFKEmployee(int vintFK, ref dstInvoiceDetail.tblInvoiceDetailDataTable rdtInvoiceDetail)
        {
            // declare output variable
            bool _blnReturn = true;

            clsDALInvoiceDetail _clsDALInvoiceDetail = new clsDALInvoiceDetail();

            try
            {
                // ---------------------------
                // Select rows from database
                // ---------------------------
                _blnReturn = _clsDALInvoiceDetail.SelectByFKEmployee(vintFK, ref rdtInvoiceDetail);
            }
            catch (SqlException sqlexc)
            {
                _blnReturn = false;

                throw sqlexc;
            }
            catch (Exception exc)
            {
                _blnReturn = false;

                throw exc;
            }

            // return output variable
            return _blnReturn;
        }

        /// <summary>
        /// Routes vintFK to SelectByFKAdditionDeduction. Whether no match gives an empty table or
        /// false is decided in the DAL.
        /// </summary>
        public bool GetRowsByFKAdditionDeduction(int vintFK, ref dstInvoiceDetail.tblInvoiceDetailDataTable rdtInvoiceDetail)
        {
            // declare output variable
            bool _blnReturn = true;

            clsDALInvoiceDetail _clsDALInvoiceDetail = new clsDALInvoiceDetail();

            try
            {
                // ---------------------------
                // Select rows from database
                // ---------------------------
                _blnReturn = _clsDALInvoiceDetail.SelectByFKAdditionDeduction(vintFK, ref rdtInvoiceDetail);
            }
            catch (SqlException sqlexc)
            {
                _blnReturn = false;

                throw sqlexc;
            }
            catch (Exception exc)
            {
                _blnReturn = false;

                throw exc;
            }

            // return output variable
            return _blnReturn;
        }

        /// <summary>
        /// Routes vintFK to SelectByFKBillingRate, with the same by-ref table and pass-through
        /// result.
        /// </summary>
        public bool GetRowsByFKBillingRate(int vintFK, ref dstInvoiceDetail.tblInvoiceDetailDataTable rdtInvoiceDetail)
        {
            // declare output variable
            bool _blnReturn = true;

            clsDALInvoiceDetail _clsDALInvoiceDetail = new clsDALInvoiceDetail();

            try
            {
                // ---------------------------
                // Select rows from database
                // ---------------------------
                _blnReturn = _clsDALInvoiceDetail.SelectByFKBillingRate(vintFK, ref rdtInvoiceDetail);
            }
            catch (SqlException sqlexc)
            {
                _blnReturn = false;

                throw sqlexc;
            }
            catch (Exception exc)
            {
                _blnReturn = false;

                throw exc;
            }

            // return output variable
            return _blnReturn;
        }

        /// <summary>
        /// Routes vintFK to SelectByFKPayAdditionDeduction. This is a separate DAL method from the
        /// one used by GetRowsByFKAdditionDeduction.
        /// </summary>
        public bool GetRowsByFKPayAdditionDeduction(int vintFK, ref dstInvoiceDetail.tblInvoiceDetailDataTable rdtInvoiceDetail)
        {
            // declare output variable
            bool _blnReturn = true;

            clsDALInvoiceDetail _clsDALInvoiceDetail = new clsDALInvoiceDetail();

            try
            {
                // ---------------------------
                // Select rows from database
                // ---------------------------
                _blnReturn = _clsDALInvoiceDetail.SelectByFKPayAdditionDeduction(vintFK, ref rdtInvoiceDetail);
            }
            catch (SqlException sqlexc)
            {
                _blnReturn = false;

                throw sqlexc;
            }
            catch (Exception exc)
            {
                _blnReturn = false;

                throw exc;
            }

            // return output variable
            return _blnReturn;
        }

        // --------------------------------------------------
        // Foreign Key Delete Published
        // --------------------------------------------------
        public bool DeleteRowsByFKInvoice(int vintFK)
        {
            // declare output variable
            bool _blnReturn = true;

            // Deletes every row the DAL links to this invoice key in one call. No connection or
            // transaction is taken, so it cannot join a caller's transaction.
            clsDALInvoiceDetail _clsDALInvoiceDetail = new clsDALInvoiceDetail();

            try
            {
                // ---------------------------
                // Delete rows from database
                // ---------------------------
                _blnReturn = _clsDALInvoiceDetail.DeleteByFKInvoice(vintFK);
            }
            catch (SqlException sqlexc)
            {
                _blnReturn = false;

                throw sqlexc;
            }
            catch (Exception exc)
            {
                _blnReturn = false;

                throw exc;
            }

            // return output variable
            return _blnReturn;
        }

        /// <summary>
        /// Same as DeleteRowsByFKInvoice but filtered through DeleteByFKEmployee. vintFK is passed
        /// unchecked.
        /// </summary>
        public bool DeleteRowsByFKEmployee(int vintFK)
        {
            // declare output variable
            bool _blnReturn = true;

            clsDALInvoiceDetail _clsDALInvoiceDetail = new clsDALInvoiceDetail();

            try
            {
                // ---------------------------
                // Delete rows from database
                // ---------------------------
                _blnReturn = _clsDALInvoiceDetail.DeleteByFKEmployee(vintFK);
            }
            catch (SqlException sqlexc)
            {
                _blnReturn = false;

                throw sqlexc;
            }
            catch (Exception exc)
            {
                _blnReturn = false;

                throw exc;
            }

            // return output variable
            return _blnReturn;
        }

        /// <summary>
        /// Filters the delete through DeleteByFKAdditionDeduction and returns its bool unchanged.
        /// </summary>
        public bool DeleteRowsByFKAdditionDeduction(int vintFK)
        {
            // declare output variable
            bool _blnReturn = true;

            clsDALInvoiceDetail _clsDALInvoiceDetail = new clsDALInvoiceDetail();

            try
            {
                // ---------------------------
                // Delete rows from database
                // ---------------------------
                _blnReturn = _clsDALInvoiceDetail.DeleteByFKAdditionDeduction(vintFK);
            }
            catch (SqlException sqlexc)
            {
                _blnReturn = false;

                throw sqlexc;
            }
            catch (Exception exc)
            {
                _blnReturn = false;

                throw exc;
            }

            // return output variable
            return _blnReturn;
        }

        /// <summary>
        /// Filters the delete through DeleteByFKBillingRate. Its bool result is returned as given.
        /// </summary>
        public bool DeleteRowsByFKBillingRate(int vintFK)
        {
            // declare output variable
            bool _blnReturn = true;

            clsDALInvoiceDetail _clsDALInvoiceDetail = new clsDALInvoiceDetail();

            try
            {
                // ---------------------------
                // Delete rows from database
                // ---------------------------
                _blnReturn = _clsDALInvoiceDetail.DeleteByFKBillingRate(vintFK);
            }
            catch (SqlException sqlexc)
            {
                _blnReturn = false;

                throw sqlexc;
            }
            catch (Exception exc)
            {
                _blnReturn = false;

                throw exc;
            }

            // return output variable
            return _blnReturn;
        }

        /// <summary>
        /// Filters the delete through DeleteByFKPayAdditionDeduction, which is distinct from
        /// DeleteByFKAdditionDeduction.
        /// </summary>
        public bool DeleteRowsByFKPayAdditionDeduction(int vintFK)
        {
            // declare output variable
            bool _blnReturn = true;

            clsDALInvoiceDetail _clsDALInvoiceDetail = new clsDALInvoiceDetail();

            try
            {
                // ---------------------------
                // Delete rows from database
                // ---------------------------
                _blnReturn = _clsDALInvoiceDetail.DeleteByFKPayAdditionDeduction(vintFK);
            }
            catch (SqlException sqlexc)
            {
                _blnReturn = false;

                throw sqlexc;
            }
            catch (Exception exc)
            {
                _blnReturn = false;

                // Any failure in the last foreign-key delete is rethrown to the caller.
                throw exc;
            }

            // return output variable
            return _blnReturn;
        }
    }
}
