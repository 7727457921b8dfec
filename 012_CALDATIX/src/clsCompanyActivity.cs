/*
 * Passes tblCompanyActivity work from callers to clsDALCompanyActivity and returns the DAL's bool
 * for each call. Reads and deletes go straight through: by primary key, for the whole table, or by
 * one of two foreign-key values. InsertRow and UpdateRow first hand the row and the caller's
 * message list to clsCompanyActivityValidate, and reach the DAL only when it returns true. SaveRow
 * chooses insert or update from the row's key and has no validation step. Overloads taking a
 * SqlConnection and SqlTransaction pass them on, so the write runs inside the caller's
 * transaction; the class has no fields, so calls share no state and may come in any order.
 */
using System.Collections.Generic;
using System.Data.SqlClient;

using BELNETIX;

namespace CALDATIX
{
    /// <summary>
    /// Callers see failure in two ways. A false return means validation failed or the DAL reported
    /// false. An exception means the DAL or the validator threw, because every catch block rethrows
    /// instead of turning the error into false.
    /// </summary>
    public class clsCompanyActivity
    {
        #region GET Rows

        /// <summary>
        /// Get tblCompanyActivity row from database using DAL
        /// </summary>
        /// <param name="vintPK">Primary key</param>
        /// <param name="rdtCompanyActivity">Returns row from table tblCompanyActivity</param>
        public bool GetCompanyActivityRow(int vintPK, ref dstCompanyActivity.tblCompanyActivityDataTable rdtCompanyActivity)
        {
            bool blnRetVal = true;

            // A new DAL object is built for each call, outside the try, so a constructor failure
            // propagates directly. The caller gets the same exception it would get through the
            // catch blocks.
            clsDALCompanyActivity objDALCompanyActivity = new clsDALCompanyActivity();

            try
            {
                // The ref parameter is passed on as out, so the DAL must assign it and the
                // caller's variable ends up holding the table the DAL produced. A table the caller
                // passed in is never read, and what a false return means is decided by the DAL.
                blnRetVal = objDALCompanyActivity.SelectRow(vintPK, out rdtCompanyActivity);
            }
            catch (SqlException exc)
            {
                blnRetVal = false;
                // SqlException is rethrown, so database errors reach the caller as exceptions and
                // never as a false return.
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }

            return blnRetVal;
        }


        /// <summary>
        /// Get tblCompanyActivity rows from database using DAL
        /// </summary>
        /// <param name="rdtCompanyActivity">Returns rows from table tblCompanyActivity</param>
        public bool GetCompanyActivityRows(ref dstCompanyActivity.tblCompanyActivityDataTable rdtCompanyActivity)
        {
            bool blnRetVal = true;

            clsDALCompanyActivity objDALCompanyActivity = new clsDALCompanyActivity();

            try
            {
                // This is the same out replacement as the single-row read: on success the caller's
                // variable holds the DAL's table of all rows in place of what it held before.
                blnRetVal = objDALCompanyActivity.SelectRows(out rdtCompanyActivity);
            }
            catch (SqlException exc)
            {
                blnRetVal = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }

            return blnRetVal;
        }

        #endregion GET Rows

        #region DELETE Rows

        /// <summary>
        /// Delete row in tblCompanyActivity using DAL
        /// </summary>
        /// <param name="vintPK">Primary key</param>
        public bool DeleteCompanyActivityRow(int vintPK)
        {
            bool blnRetVal = true;

            clsDALCompanyActivity objDALCompanyActivity = new clsDALCompanyActivity();

            try
            {
                // The key goes to the DAL unchecked; zero or negative keys are not rejected here,
                // and the DAL's result alone decides the return.
                blnRetVal = objDALCompanyActivity.DeleteRow(vintPK);
            }
            catch (SqlException exc)
            {
                blnRetVal = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }

            return blnRetVal;
        }


        /// <summary>
        /// Delete rows in tblCompanyActivity using DAL
        /// </summary>
        public bool DeleteCompanyActivityRows()
        {
            bool blnRetVal = true;

            clsDALCompanyActivity objDALCompanyActivity = new clsDALCompanyActivity();

            try
            {
                // No key or filter is given, so which rows are removed is set only by the DAL.
                // This layer asks for no confirmation and runs no validation first.
                blnRetVal = objDALCompanyActivity.DeleteRows();
            }
            catch (SqlException exc)
            {
                blnRetVal = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }

            return blnRetVal;
        }

        #endregion DELETE Rows
        
        #region INSERT, UPDATE rows

        /// <summary>
        /// The row is validated before writing. The validator receives the caller's message list by
        /// ref, and only a true result lets the DAL insert run. On false the DAL is never called,
        /// rintPKRowJustInserted keeps the caller's value, and whatever the validator put in
        /// rlsBLLMessage stays there for the caller.
        /// </summary>
        public bool InsertRow(dstCompanyActivity.tblCompanyActivityRow vdrCompanyActivity, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetVal = true;

            clsDALCompanyActivity objDALCompanyActivity = new clsDALCompanyActivity();
            clsCompanyActivityValidate objCompanyActivityValidate = new clsCompanyActivityValidate();

            try
            {
                if (objCompanyActivityValidate.ValidateCompanyActivity(vdrCompanyActivity, ref rlsBLLMessage))
                {
                    // Passing the ref int as out discards the caller's incoming value and replaces
                    // it with the value the DAL assigns.
                    blnRetVal = objDALCompanyActivity.InsertRow(vdrCompanyActivity, out rintPKRowJustInserted);
                }
                else
                {
                    // A failed validation shows up only through this false and the message list,
                    // not as an exception, so callers need to check both.
                    blnRetVal = false;
                }

            }
            catch (SqlException exc)
            {
                blnRetVal = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }

            return blnRetVal;
        }


        /// <summary>
        /// This uses the same validate-then-insert flow, but the insert runs on the caller's rcnn
        /// and rtrn. Nothing here opens, commits, rolls back or disposes them, so after a false
        /// return or an exception the caller decides what happens to the transaction. On a
        /// validation failure neither object is used.
        /// </summary>
        public bool InsertRow(dstCompanyActivity.tblCompanyActivityRow vdrCompanyActivity, 
                                    ref int rintPKRowJustInserted, 
                                    ref List<clsBLLMessage> rlsBLLMessage, 
                                    ref SqlConnection rcnn, 
                                    ref SqlTransaction rtrn)
        {
            bool blnRetVal = true;

            clsDALCompanyActivity objDALCompanyActivity = new clsDALCompanyActivity();
            clsCompanyActivityValidate objCompanyActivityValidate = new clsCompanyActivityValidate();

            try
            {
                if (objCompanyActivityValidate.ValidateCompanyActivity(vdrCompanyActivity, ref rlsBLLMessage))
                {
                    // The connection and transaction go to the DAL by ref, so the DAL can replace
                    // the caller's references as well as use them.
                    blnRetVal = objDALCompanyActivity.InsertRow(vdrCompanyActivity, out rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRetVal = false;
                }

            }
            catch (SqlException exc)
            {
                blnRetVal = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }

            return blnRetVal;
        }

        
        /// <summary>
        /// The row is validated, then updated, with no key output: only the row reaches the DAL,
        /// and on a validation failure the database is not touched.
        /// </summary>
        public bool UpdateRow(dstCompanyActivity.tblCompanyActivityRow vdrCompanyActivity, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetVal = true;

            clsDALCompanyActivity objDALCompanyActivity = new clsDALCompanyActivity();
            clsCompanyActivityValidate objCompanyActivityValidate = new clsCompanyActivityValidate();

            try
            {
                if (objCompanyActivityValidate.ValidateCompanyActivity(vdrCompanyActivity, ref rlsBLLMessage))
                {
                    blnRetVal = objDALCompanyActivity.UpdateRow(vdrCompanyActivity);
                }
                else
                {
                    blnRetVal = false;
                }

            }
            catch (SqlException exc)
            {
                blnRetVal = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }

            return blnRetVal;
        }


        /// <summary>
        /// This is the transactional form of the update. As with the insert overload, the caller
        /// keeps ownership of rcnn and rtrn and commits or rolls back after this returns.
        /// </summary>
        public bool UpdateRow(dstCompanyActivity.tblCompanyActivityRow vdrCompanyActivity, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRetVal = true;

            clsDALCompanyActivity objDALCompanyActivity = new clsDALCompanyActivity();
            clsCompanyActivityValidate objCompanyActivityValidate = new clsCompanyActivityValidate();

            try
            {
                if (objCompanyActivityValidate.ValidateCompanyActivity(vdrCompanyActivity, ref rlsBLLMessage))
                {
                    blnRetVal = objDALCompanyActivity.UpdateRow(vdrCompanyActivity, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRetVal = false;
                }

            }
            catch (SqlException exc)
            {
                blnRetVal = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }

            return blnRetVal;
        }
        

        /// <summary>
        /// The method chooses update or insert from the row's key and does not call
        /// clsCompanyActivityValidate. rlsBLLMessage is accepted but neither read nor written, so
        /// rows saved here skip whatever checks InsertRow and UpdateRow apply.
        /// </summary>
        public bool SaveRow(dstCompanyActivity.tblCompanyActivityRow vdrCompanyActivity, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetVal = true;

            clsDALCompanyActivity objDALCompanyActivity = new clsDALCompanyActivity();

            try
            {
                // A key above zero means update; zero or below means insert. With a key of 42 the
                // row is updated and rintPKRowJustInserted keeps the caller's value. With 0 the
                // row is inserted and that variable is overwritten with the DAL's value.
                if (vdrCompanyActivity.lngPKCompanyActivity > 0)
                {
                    blnRetVal = objDALCompanyActivity.UpdateRow(vdrCompanyActivity);
                }
                else
                {
                    blnRetVal = objDALCompanyActivity.InsertRow(vdrCompanyActivity, out rintPKRowJustInserted);
                }
            }
            catch (SqlException exc)
            {
                blnRetVal = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }

            return blnRetVal;
        }


        /// <summary>
        /// This makes the same key-based choice as the overload above, with both branches run on
        /// the caller's connection and transaction; again no validation happens.
        /// </summary>
        public bool SaveRow(dstCompanyActivity.tblCompanyActivityRow vdrCompanyActivity, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRetVal = true;

            clsDALCompanyActivity objDALCompanyActivity = new clsDALCompanyActivity();

            try
            {
                if (vdrCompanyActivity.lngPKCompanyActivity > 0)
                {
                    blnRetVal = objDALCompanyActivity.UpdateRow(vdrCompanyActivity, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRetVal = objDALCompanyActivity.InsertRow(vdrCompanyActivity, out rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException exc)
            {
                blnRetVal = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }

            return blnRetVal;
        }

        #endregion INSERT, UPDATE Rows

        #region GET rows By FK

        /// <summary>
        /// vintFK is handed to the DAL unchecked, and the caller's table variable is replaced
        /// through out, as in the primary-key read.
        /// </summary>
        public bool GetRowsByFKCompany(int vintFK, ref dstCompanyActivity.tblCompanyActivityDataTable rdtCompanyActivity)
        {
            bool blnRetVal = true;

            clsDALCompanyActivity objDALCompanyActivity = new clsDALCompanyActivity();

            try
            {
                blnRetVal = objDALCompanyActivity.SelectByFKCompany(vintFK, out rdtCompanyActivity);
            }
            catch (SqlException exc)
            {
                blnRetVal = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }

            return blnRetVal;
        }

        

        /// <summary>
        /// This follows the same pattern as the company lookup, routed to the DAL's activity-key
        /// selection.
        /// </summary>
        public bool GetRowsByFKActivity(int vintFK, ref dstCompanyActivity.tblCompanyActivityDataTable rdtCompanyActivity)
        {
            bool blnRetVal = true;

            clsDALCompanyActivity objDALCompanyActivity = new clsDALCompanyActivity();

            try
            {
                blnRetVal = objDALCompanyActivity.SelectByFKActivity(vintFK, out rdtCompanyActivity);
            }
            catch (SqlException exc)
            {
                blnRetVal = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }

            return blnRetVal;
        }

        #endregion GET rows By FK

        #region DELETE Rows By FK

        /// <summary>
        /// One call can remove many rows. No validation runs and the key is not checked, so the DAL
        /// alone decides what matches.
        /// </summary>
        public bool DeleteRowsByFKCompany(int vintFK)
        {
            bool blnRetVal = true;

            clsDALCompanyActivity objDALCompanyActivity = new clsDALCompanyActivity();

            try
            {
                blnRetVal = objDALCompanyActivity.DeleteByFKCompany(vintFK);
            }
            catch (SqlException exc)
            {
                blnRetVal = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }

            return blnRetVal;
        }

        

        /// <summary>
        /// This is the activity-key counterpart of the delete above, with the same unchecked key
        /// and direct rethrow of errors.
        /// </summary>
        public bool DeleteRowsByFKActivity(int vintFK)
        {
            bool blnRetVal = true;

            clsDALCompanyActivity objDALCompanyActivity = new clsDALCompanyActivity();

            try
            {
                blnRetVal = objDALCompanyActivity.DeleteByFKActivity(vintFK);
            }
            catch (SqlException exc)
            {
                blnRetVal = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }

            return blnRetVal;
        }
        #endregion DELETE Rows By FK
    }
}
