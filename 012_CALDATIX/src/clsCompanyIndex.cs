/*
 * Business-layer wrapper for company index rows. Every public method builds a fresh
 * clsDALCompanyIndex, forwards its arguments to one DAL call and returns that call's bool, so no
 * state is kept between calls. InsertRow and UpdateRow first ask clsCompanyIndexValidate about the
 * caller's message list and skip the DAL write when it says no. SaveRow picks update or insert
 * from the row's key without that check. Each write has a second overload that threads the
 * caller's SqlConnection and SqlTransaction through to the DAL. Exceptions are rethrown, never
 * turned into a false return.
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
    /// The class has no fields, so one instance can serve any number of calls. Each method works
    /// only on its arguments and the DAL object it creates for itself.
    /// </summary>
    public class clsCompanyIndex
    {
        // --------------------------------------------------
        // Get Published
        // --------------------------------------------------
        public bool GetCompanyIndexRow(int vintPK, ref dstCompanyIndex.tblCompanyIndexDataTable rdtCompanyIndex)
        {
            // declare output variable
            bool _blnReturn = true;

            // vintPK reaches SelectRow exactly as given, with no range check here, so 0 or a
            // negative key is left for the DAL to handle.
            clsDALCompanyIndex _clsDALCompanyIndex = new clsDALCompanyIndex();

            try
            {
                // ---------------------------
                // Select row from database
                // ---------------------------
                _blnReturn = _clsDALCompanyIndex.SelectRow(vintPK, ref rdtCompanyIndex);
            }
            catch (SqlException sqlexc)
            {
                _blnReturn = false;

                // A database failure arrives at the caller as an exception, not as a false return,
                // so callers have to handle both outcomes.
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
        /// No filter is passed to SelectRows. The contents of the table after the call, and the
        /// true or false result, both come straight from the DAL.
        /// </summary>
        public bool GetCompanyIndexRows(ref dstCompanyIndex.tblCompanyIndexDataTable rdtCompanyIndex)
        {
            // declare output variable
            bool _blnReturn = true;

            clsDALCompanyIndex _clsDALCompanyIndex = new clsDALCompanyIndex();

            try
            {
                // ---------------------------
                // Select row into dataset 
                //    from database
                // ---------------------------
                _blnReturn = _clsDALCompanyIndex.SelectRows(ref rdtCompanyIndex);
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
        /// The result is DeleteRow's own bool, so whether a key that matches no row gives true or
        /// false is decided in the DAL, not here.
        /// </summary>
        public bool DeleteCompanyIndexRow(int vintPK)
        {
            // declare output variable
            bool _blnReturn = true;

            clsDALCompanyIndex _clsDALCompanyIndex = new clsDALCompanyIndex();

            try
            {
                // ---------------------------
                // Delete row from database
                // ---------------------------
                _blnReturn = _clsDALCompanyIndex.DeleteRow(vintPK);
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
        /// No key or filter is taken, so a caller cannot narrow what DeleteRows acts on from this
        /// layer.
        /// </summary>
        public bool DeleteCompanyIndexRows()
        {
            // declare output variable
            bool _blnReturn = true;

            clsDALCompanyIndex _clsDALCompanyIndex = new clsDALCompanyIndex();

            try
            {
                // ---------------------------
                // Delete rows from database
                // ---------------------------
                _blnReturn = _clsDALCompanyIndex.DeleteRows();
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
        public bool InsertRow(dstCompanyIndex.tblCompanyIndexRow vdrCompanyIndex, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // declare output variable
            bool _blnReturn = true;

            clsDALCompanyIndex _clsDALCompanyIndex = new clsDALCompanyIndex();

            // Validation must pass before the insert. With the shown clsCompanyIndexValidate, any
            // message already in the list (Count 1 or more) makes it return false, and the row
            // itself is not inspected. A null list throws when Count is read, and that exception
            // is rethrown up to the caller.
            clsCompanyIndexValidate _clsCompanyIndexValidate = new clsCompanyIndexValidate();

            try
            {
                // ----------------------------
                // Validate Record
                // ----------------------------
                if (_clsCompanyIndexValidate.ValidateCompanyIndex(vdrCompanyIndex, ref rlsBLLMessage) == true)
                {
                    // ---------------------------
                    // Insert row into database
                    // ---------------------------
                    _blnReturn = _clsDALCompanyIndex.InsertRow(vdrCompanyIndex, ref rintPKRowJustInserted);
                }
                else
                {
                    // No insert is sent here. rintPKRowJustInserted keeps the value the caller
                    // passed in, and the collected messages stay in rlsBLLMessage for the caller
                    // to report.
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

                // Any non-SQL failure, from the validator or the DAL, reaches the caller the same
                // way as a SqlException.
                throw exc;
            }

            // return output variable
            return _blnReturn;
        }
        /// <summary>
        /// Same validation rule as the plain InsertRow, but the insert runs on the caller's
        /// connection and transaction, both passed by ref. Nothing here opens, commits or rolls
        /// back, so after false or an exception the caller must still settle rtrn.
        /// </summary>
        public bool InsertRow(dstCompanyIndex.tblCompanyIndexRow vdrCompanyIndex, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // declare output variable
            bool _blnReturn = true;

            clsDALCompanyIndex _clsDALCompanyIndex = new clsDALCompanyIndex();
            
            clsCompanyIndexValidate _clsCompanyIndexValidate = new clsCompanyIndexValidate();

            try
            {
                // ----------------------------
                // Validate Record
                // ----------------------------
                if (_clsCompanyIndexValidate.ValidateCompanyIndex(vdrCompanyIndex, ref rlsBLLMessage) == true)
                {
                    // ---------------------------
                    // Insert row into database
                    // ---------------------------
                    _blnReturn = _clsDALCompanyIndex.InsertRow(vdrCompanyIndex, ref rintPKRowJustInserted, 
                                                          ref rcnn, ref rtrn);
                }
                else
                {
                    // Returning false here sends nothing on rtrn. Earlier work on that transaction
                    // is neither committed nor rolled back by this method.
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
        public bool UpdateRow(dstCompanyIndex.tblCompanyIndexRow vdrCompanyIndex, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // declare output variable
            bool _blnReturn = true;

            clsDALCompanyIndex _clsDALCompanyIndex = new clsDALCompanyIndex();

            // UpdateRow hands the DAL only the row object, so the record to change has to be
            // identified from vdrCompanyIndex itself.
            clsCompanyIndexValidate _clsCompanyIndexValidate = new clsCompanyIndexValidate();

            try
            {
                // ----------------------------
                // Validate Record
                // ----------------------------
                if (_clsCompanyIndexValidate.ValidateCompanyIndex(vdrCompanyIndex, ref rlsBLLMessage) == true)
                {
                    // ---------------------------
                    // Update row into database
                    // ---------------------------
                    _blnReturn = _clsDALCompanyIndex.UpdateRow(vdrCompanyIndex);
                }
                else
                {
                    // A failed check blocks the update and returns false without any database
                    // call.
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
        /// Transactional form of UpdateRow. Validation runs first, and the update then uses the
        /// caller's rcnn and rtrn, whose lifetime stays with the caller.
        /// </summary>
        public bool UpdateRow(dstCompanyIndex.tblCompanyIndexRow vdrCompanyIndex, ref List<clsBLLMessage> rlsBLLMessage, 
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // declare output variable
            bool _blnReturn = true;

            clsDALCompanyIndex _clsDALCompanyIndex = new clsDALCompanyIndex();

            clsCompanyIndexValidate _clsCompanyIndexValidate = new clsCompanyIndexValidate();

            try
            {
                // ----------------------------
                // Validate Record
                // ----------------------------
                if (_clsCompanyIndexValidate.ValidateCompanyIndex(vdrCompanyIndex, ref rlsBLLMessage) == true)
                {
                    // ---------------------------
                    // Update row into database
                    // ---------------------------
                    _blnReturn = _clsDALCompanyIndex.UpdateRow(vdrCompanyIndex, 
                                                          ref rcnn, ref rtrn);
                }
                else
                {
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
        public bool SaveRow(dstCompanyIndex.tblCompanyIndexRow vdrCompanyIndex, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // declare output variable
            bool _blnReturn = true;

            // No validator is created in SaveRow, so unlike InsertRow and UpdateRow it writes
            // whatever rlsBLLMessage holds.
            clsDALCompanyIndex _clsDALCompanyIndex = new clsDALCompanyIndex();

            try
            {
                // Key rule: a key above zero is taken as an existing row and updated, while zero
                // or negative is inserted. Example: key 42 calls UpdateRow and leaves
                // rintPKRowJustInserted as passed in. Key 0 calls InsertRow, which receives
                // rintPKRowJustInserted by ref to report the new key.
                if (vdrCompanyIndex.lngPKCompanyIndex > 0)
                {
                    // ---------------------------
                    // Update row into database
                    // ---------------------------
                    _blnReturn = _clsDALCompanyIndex.UpdateRow(vdrCompanyIndex);
                }
                else
                {
                    // ---------------------------
                    // Insert row into database
                    // ---------------------------
                    _blnReturn = _clsDALCompanyIndex.InsertRow(vdrCompanyIndex, ref rintPKRowJustInserted);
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
        /// Same key rule and the same lack of validation as the plain SaveRow, with both branches
        /// using the caller's connection and transaction.
        /// </summary>
        public bool SaveRow(dstCompanyIndex.tblCompanyIndexRow vdrCompanyIndex, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, 
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // declare output variable
            bool _blnReturn = true;

            clsDALCompanyIndex _clsDALCompanyIndex = new clsDALCompanyIndex();

            try
            {
                // Example: a key of -1 fails this test and is inserted on rtrn, just as 0 is.
                if (vdrCompanyIndex.lngPKCompanyIndex > 0)
                {
                    // ---------------------------
                    // Update row into database
                    // ---------------------------
                    _blnReturn = _clsDALCompanyIndex.UpdateRow(vdrCompanyIndex, 
                                                          ref rcnn, ref rtrn);
                }
                else
                {
                    // ---------------------------
                    // Insert row into database
                    // ---------------------------
                    _blnReturn = _clsDALCompanyIndex.InsertRow(vdrCompanyIndex, ref rintPKRowJustInserted, 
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

                throw exc;
            }

            // return output variable
            return _blnReturn;
        }



        // --------------------------------------------------
        // Foreign Key Select Published
        // --------------------------------------------------
        public bool GetRowsByFKCompany(int vintFK, ref dstCompanyIndex.tblCompanyIndexDataTable rdtCompanyIndex)
        {
            // declare output variable
            bool _blnReturn = true;

            // vintFK is forwarded unchanged. Whether no matching rows yields an empty table,
            // false, or both is decided by SelectByFKCompany.
            clsDALCompanyIndex _clsDALCompanyIndex = new clsDALCompanyIndex();

            try
            {
                // ---------------------------
                // Select rows from database
                // ---------------------------
                _blnReturn = _clsDALCompanyIndex.SelectByFKCompany(vintFK, ref rdtCompanyIndex);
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
        public bool DeleteRowsByFKCompany(int vintFK)
        {
            // declare output variable
            bool _blnReturn = true;

            // Deletes the rows tied to vintFK in one DAL call. No connection or transaction is
            // passed, so this delete cannot join a caller's transaction.
            clsDALCompanyIndex _clsDALCompanyIndex = new clsDALCompanyIndex();

            try
            {
                // ---------------------------
                // Delete rows from database
                // ---------------------------
                _blnReturn = _clsDALCompanyIndex.DeleteByFKCompany(vintFK);
            }
            catch (SqlException sqlexc)
            {
                _blnReturn = false;

                throw sqlexc;
            }
            catch (Exception exc)
            {
                _blnReturn = false;

                // Rethrown as with every other catch here, so a failed bulk delete always surfaces
                // as an exception.
                throw exc;
            }

            // return output variable
            return _blnReturn;
        }
    }
}
