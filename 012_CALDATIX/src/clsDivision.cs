/*
 * Business-layer wrapper around clsDALDivision for division records. Each method creates a fresh
 * data-access object, passes its arguments straight through and returns that call's boolean
 * result, so no state carries over between calls. Reads fill a typed DataTable that the caller
 * owns and passes by ref. Inserts and updates first run the row through clsDivisionValidate and
 * reach the data layer only when validation succeeds. SaveRow chooses update or insert from the
 * row's key, and InsertNoneRow stores a "(None)" placeholder for a company. Overloads taking a
 * SqlConnection and SqlTransaction run on the caller's objects; nothing here opens, commits or
 * rolls them back.
 */
using System;
using System.Collections.Generic;
using BELNETIX;
using System.Windows.Forms;
using DraleRix;

namespace CALDATIX
{
    /// <summary>
    /// Business logic layer for tblDivision.
    /// </summary>
    public class clsDivision
    {

        /// <summary>
        /// Loads the division whose primary key is vintPK into rdtDivision through
        /// clsDALDivision.SelectRow. The table is supplied by the caller and filled in place
        /// through ref, and the data layer's result is returned unchanged.
        /// </summary>
        public bool GetDivisionRow(
            int vintPK,
            ref dstDivision.tblDivisionDataTable rdtDivision)
        {
            //Declare variables and objects
            bool blnReturn = true;

            //Declare local variables
            clsDALDivision clsDALDivision = new clsDALDivision();

            try
            {
                //Call dll to return row
                blnReturn = clsDALDivision.SelectRow(
                    vintPK, ref rdtDivision);
                // The true or false result comes only from the data layer; this method adds no
                // check of its own, such as whether a row was found.
                return blnReturn;
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnReturn = false;
                // Database errors are not turned into a false result: the exception leaves the
                // method, so callers must handle exceptions as well as a false return.
                throw (SQLexc);
            }
            catch (Exception exc)
            {
                blnReturn = false;
                // Any other failure from the data layer or the call itself also propagates to the
                // caller rather than being swallowed.
                throw (exc);
            }
        }

        /// <summary>
        /// Fills rdtDivision with whatever clsDALDivision.SelectRows returns. Which rows are
        /// returned, and in what order, is decided by the data layer, not here.
        /// </summary>
        public bool GetDivisionRows(
            ref dstDivision.tblDivisionDataTable rdtDivision)
        {
            //Declare variables and objects
            bool blnReturn = true;

            //Declare local variables
            clsDALDivision clsDALDivision = new clsDALDivision();

            try
            {
                //Call dll to return rows
                blnReturn = clsDALDivision.SelectRows(
                    ref rdtDivision);
                return blnReturn;
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnReturn = false;
                throw (SQLexc);
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw (exc);
            }
        }

        /// <summary>
        /// Deletes the single division with primary key vintPK through clsDALDivision.DeleteRow and
        /// returns that call's result; no validation runs at this level.
        /// </summary>
        public bool DeleteDivisionRow(
            int vintPK)
        {
            //Declare variables and objects
            bool blnReturn = true;

            //Declare local variables
            clsDALDivision clsDALDivision = new clsDALDivision();

            try
            {
                //Call dll to delete row
                blnReturn = clsDALDivision.DeleteRow(
                    vintPK);
                return blnReturn;
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnReturn = false;
                throw (SQLexc);
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw (exc);
            }
        }

        /// <summary>
        /// Forwards to clsDALDivision.DeleteRows, which takes no key or filter, so which rows are
        /// removed is decided entirely by the data layer.
        /// </summary>
        public bool DeleteDivisionRows()
        {
            //Declare variables and objects
            bool blnReturn = true;

            //Declare local variables
            clsDALDivision clsDALDivision = new clsDALDivision();

            try
            {
                //Call dll to delete rows
                blnReturn = clsDALDivision.DeleteRows();
                return blnReturn;
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnReturn = false;
                throw (SQLexc);
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw (exc);
            }
        }

        /// <summary>
        /// Validate-then-insert path. clsDivisionValidate.ValidateDivision may add messages to
        /// rlsBLLMessage, and only when it returns true is the row handed to the data layer, which
        /// sets rintPKRowJustInserted. A rejected row never touches the database, so callers read
        /// rlsBLLMessage to learn why false came back.
        /// </summary>
        public bool InsertRow(
            dstDivision.tblDivisionRow vdrDivision,
            ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            //Declare variables and objects
            bool blnReturn = true;

            //Declare local variables
            clsDALDivision clsDALDivision = new clsDALDivision();
            clsDivisionValidate clsDivisionValidate = new clsDivisionValidate();

            try
            {
                //Validation
                if (clsDivisionValidate.ValidateDivision(
                    vdrDivision, ref rlsBLLMessage))
                {
                    //Insert row
                    blnReturn = clsDALDivision.InsertRow(
                        vdrDivision, ref rintPKRowJustInserted);
                }
                else
                {
                    // On rejection the only outputs are the false return and any messages in
                    // rlsBLLMessage; rintPKRowJustInserted keeps the value the caller passed.
                    blnReturn = false;
                }
                return blnReturn;
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnReturn = false;
                throw (SQLexc);
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw (exc);
            }
        }

        /// <summary>
        /// Follows the same validate-then-insert path as the overload above, but the insert runs on
        /// rcnn inside rtrn. Validation happens before any SQL, so a rejected row adds nothing to
        /// the caller's transaction.
        /// </summary>
        public bool InsertRow(
            dstDivision.tblDivisionRow vdrDivision,
            ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage,
            ref System.Data.SqlClient.SqlConnection rcnn,
            ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            //Declare variables and objects
            bool blnReturn = true;

            //Declare local variables
            clsDALDivision clsDALDivision = new clsDALDivision();
            clsDivisionValidate clsDivisionValidate = new clsDivisionValidate();

            try
            {
                //Validation
                if (clsDivisionValidate.ValidateDivision(
                    vdrDivision, ref rlsBLLMessage))
                {
                    //Insert row
                    blnReturn = clsDALDivision.InsertRow(
                        vdrDivision, ref rintPKRowJustInserted, ref rcnn,
                        ref rtrn);
                }
                else
                {
                    // Returning false does not roll back rtrn; earlier work in the same
                    // transaction stays pending until the caller commits or rolls back.
                    blnReturn = false;
                }
                return blnReturn;
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnReturn = false;
                throw (SQLexc);
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw (exc);
            }
        }

        /// <summary>
        /// Validates vdrDivision and, if it passes, sends the whole row to
        /// clsDALDivision.UpdateRow. The key the row carries is therefore what the data layer
        /// receives.
        /// </summary>
        public bool UpdateRow(
            dstDivision.tblDivisionRow vdrDivision,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            //Declare variables and objects
            bool blnReturn = true;

            //Declare local variables
            clsDALDivision clsDALDivision = new clsDALDivision();
            clsDivisionValidate clsDivisionValidate = new clsDivisionValidate();

            try
            {
                //Validation
                if (clsDivisionValidate.ValidateDivision(
                    vdrDivision, ref rlsBLLMessage))
                {
                    //Update row
                    blnReturn = clsDALDivision.UpdateRow(
                        vdrDivision);
                }
                else
                {
                    // A row that fails validation is never sent to the data layer, so the stored
                    // record is left as it was.
                    blnReturn = false;
                }
                return blnReturn;
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnReturn = false;
                throw (SQLexc);
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw (exc);
            }
        }

        /// <summary>
        /// Transactional form of UpdateRow. It validates first, then updates on the caller's rcnn
        /// and rtrn, so the change commits or rolls back with the rest of the caller's transaction.
        /// </summary>
        public bool UpdateRow(
            dstDivision.tblDivisionRow vdrDivision,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref System.Data.SqlClient.SqlConnection rcnn,
            ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            //Declare variables and objects
            bool blnReturn = true;

            //Declare local variables
            clsDALDivision clsDALDivision = new clsDALDivision();
            clsDivisionValidate clsDivisionValidate = new clsDivisionValidate();

            try
            {
                //Validation
                if (clsDivisionValidate.ValidateDivision(
                    vdrDivision, ref rlsBLLMessage))
                {
                    //Update row
                    blnReturn = clsDALDivision.UpdateRow(
                        vdrDivision, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }
                return blnReturn;
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnReturn = false;
                throw (SQLexc);
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw (exc);
            }
        }

        /// <summary>
        /// Chooses the operation from lngPKDivision. A key above zero means an existing row and
        /// goes to UpdateRow; zero or a negative key goes to InsertRow, which reports the new key
        /// in rintPKRowJustInserted. For example, a row with key 7 is updated, while a new row with
        /// key 0 is inserted. No validator runs here, and rlsBLLMessage is neither read nor
        /// written.
        /// </summary>
        public bool SaveRow(
            dstDivision.tblDivisionRow vdrDivision,
            ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            //Declare variables and objects
            bool blnReturn = true;

            //Declare local variables
            clsDALDivision clsDALDivision = new clsDALDivision();

            try
            {
                // A key of zero or less is treated as a row not yet stored.
                if (vdrDivision.lngPKDivision > 0)
                {
                    // On the update path rintPKRowJustInserted is not assigned, so it keeps
                    // whatever the caller passed in.
                    blnReturn = clsDALDivision.UpdateRow(vdrDivision);
                }
                else
                {
                    blnReturn = clsDALDivision.InsertRow(vdrDivision, ref rintPKRowJustInserted);
                }

                return blnReturn;
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnReturn = false;
                throw (SQLexc);
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw (exc);
            }
        }

        /// <summary>
        /// Same key test as the overload above: a positive lngPKDivision updates and anything else
        /// inserts. Both paths run on the caller's rcnn and rtrn, without validation.
        /// </summary>
        public bool SaveRow(
            dstDivision.tblDivisionRow vdrDivision,
            ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage,
            ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            //Declare variables and objects
            bool blnReturn = true;

            //Declare local variables
            clsDALDivision clsDALDivision = new clsDALDivision();

            try
            {
                if (vdrDivision.lngPKDivision > 0)
                {
                    blnReturn = clsDALDivision.UpdateRow(vdrDivision, ref rcnn, ref rtrn);
                }
                else
                {
                    // Only this branch writes rintPKRowJustInserted; after an update the caller
                    // should keep using the key already held in the row.
                    blnReturn = clsDALDivision.InsertRow(vdrDivision, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }

                return blnReturn;
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnReturn = false;
                throw (SQLexc);
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw (exc);
            }
        }

        /// <summary>
        /// Fills rdtDivision with the divisions the data layer returns for company key vintFK
        /// through SelectByFKCompany.
        /// </summary>
        public bool GetRowsByFKCompany(
            int vintFK,
            ref dstDivision.tblDivisionDataTable rdtDivision)
        {
            bool blnReturn = true;
            clsDALDivision clsDALDivision = new clsDALDivision();

            try
            {
                // The result is passed straight back; an empty table with a true result is left
                // for the caller to interpret.
                blnReturn = clsDALDivision.SelectByFKCompany(vintFK, ref rdtDivision);
                return blnReturn;
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnReturn = false;
                throw (SQLexc);
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw (exc);
            }
        }

        /// <summary>
        /// Removes the divisions tied to company key vintFK in one data-layer call,
        /// DeleteByFKCompany, and returns that call's result.
        /// </summary>
        public bool DeleteRowsByFKCompany(
            int vintFK)
        {
            bool blnReturn = true;
            clsDALDivision clsDALDivision = new clsDALDivision();

            try
            {
                blnReturn = clsDALDivision.DeleteByFKCompany(vintFK);
                return blnReturn;
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnReturn = false;
                throw (SQLexc);
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw (exc);
            }
        }

        /// <summary>
        /// Fills a key-fields view table rather than tblDivision. enmOrder is passed unchanged to
        /// SelectRowsForKeyFields, which decides the sort.
        /// </summary>
        public bool GetDivisionRowsForKeyFields(
            ref dstDivisionKeyFields.vwDivisionKeyFieldsDataTable rdtDivision,
            BELNETIX.clsEnum.enmDivisionKeyFieldsOrder enmOrder)
        {
            bool blnReturn = true;

            //Declare local variables
            clsDALDivision clsDALDivision = new clsDALDivision();

            try
            {
                //Call dll to return rows
                blnReturn = clsDALDivision.SelectRowsForKeyFields(
                    ref rdtDivision, enmOrder);
                return blnReturn;
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnReturn = false;
                // A bare throw rethrows the caught exception with its original stack trace.
                throw;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw;
            }
        }

        /// <summary>
        /// Builds a placeholder division named "(None)" for company vintFKCompany and inserts it
        /// directly through the data layer, without validation; rlsBLLMessage is accepted but not
        /// used. The new key comes back in rintPKRowJustInserted.
        /// </summary>
        public bool InsertNoneRow(int vintFKCompany, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            //Declare variables and objects
            bool blnReturn = true;

            //Declare local variables
            dstDivision.tblDivisionDataTable dtDivision = new dstDivision.tblDivisionDataTable();
            // The row is created from a local, empty tblDivisionDataTable only to get a correctly
            // typed row; it is never added to that table.
            dstDivision.tblDivisionRow drDivision;
            clsDALDivision clsDALDivision = new clsDALDivision();

            try
            {
                //Create new row
                drDivision = (dstDivision.tblDivisionRow)dtDivision.NewRow();
                // Only the company key and the name are set; other columns keep the values NewRow
                // gives a fresh row.
                drDivision.lngFKCompany = vintFKCompany;
                // A char concatenated with strings yields a string, so the stored name is exactly
                // "(None)".
                drDivision.strDivisionName = '(' + "None" + ')';
                
                //Insert row
                blnReturn = clsDALDivision.InsertRow(
                    drDivision, ref rintPKRowJustInserted);
                // The result of the data-layer insert is the method's result;
                // rintPKRowJustInserted now holds the key it assigned.
                return blnReturn;
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnReturn = false;
                throw;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw;
            }
        }

        /// <summary>
        /// Transactional form of InsertNoneRow. The placeholder is built the same way but inserted
        /// on rcnn inside rtrn, so it commits or rolls back with the caller's other work.
        /// </summary>
        public bool InsertNoneRow(int vintFKCompany, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            //Declare variables and objects
            bool blnReturn = true;

            //Declare local variables
            dstDivision.tblDivisionDataTable dtDivision = new dstDivision.tblDivisionDataTable();
            dstDivision.tblDivisionRow drDivision;
            clsDALDivision clsDALDivision = new clsDALDivision();

            try
            {
                //Create new row
                drDivision = (dstDivision.tblDivisionRow)dtDivision.NewRow();
                drDivision.lngFKCompany = vintFKCompany;
                // The same "(None)" name as the non-transactional overload, built by char and
                // string concatenation.
                drDivision.strDivisionName = '(' + "None" + ')';
                
                //Insert row
                blnReturn = clsDALDivision.InsertRow(
                    drDivision, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                return blnReturn;
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnReturn = false;
                throw;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw;
            }
        }
    } 
}
