/*
 * Business-layer wrapper around clsDALLUPensionSchemeType for pension scheme type lookup records.
 * Each method creates its own data-access object, forwards the call and returns the boolean
 * result, so no state carries between calls. Reads fill a caller-owned typed table passed by ref,
 * and GetPKFromPensionSchemeTypeName also pulls the key out of the first row found. Inserts and
 * updates run clsLUPensionSchemeTypeValidate first, while SaveRow goes straight to the data layer,
 * choosing update or insert from the key. Overloads with a SqlConnection and SqlTransaction run
 * inside the caller's transaction, and every exception is rethrown to the caller.
 */
using System;
using System.Collections.Generic;
using BELNETIX;
using DraleRix;

namespace CALDATIX
{
    /// <summary>
    /// Business logic layer for tblLUPensionSchemeType.
    /// </summary>
    public class clsLUPensionSchemeType
    {

        /// <summary>
        /// Looks up a pension scheme type by name. SelectPKFromPensionSchemeType fills
        /// rdtLUPensionSchemeType for vstrPensionSchemeType, and when that call returns true the
        /// key of the first row is copied into rlngPKLUPensionSchemeType. On false the key keeps
        /// the caller's value, and the filled table also stays available to the caller.
        /// </summary>
        public bool GetPKFromPensionSchemeTypeName(
            ref dstLUPensionSchemeType.tblLUPensionSchemeTypeDataTable rdtLUPensionSchemeType,
            string vstrPensionSchemeType,
            ref int rlngPKLUPensionSchemeType)
        {
            bool blnReturn = true;

            //Declare local variables
            clsDALLUPensionSchemeType clsDALLUPensionSchemeType = new clsDALLUPensionSchemeType();

            try
            {
                //Call dll to return row
                blnReturn = clsDALLUPensionSchemeType.SelectPKFromPensionSchemeType(ref rdtLUPensionSchemeType, vstrPensionSchemeType);

                // This relies on a true result meaning at least one row was loaded; with an empty
                // table, Rows[0] throws and the exception reaches the caller.
                if (blnReturn == true)
                {
                    dstLUPensionSchemeType.tblLUPensionSchemeTypeRow dr;
                    // Only Rows[0] is read, so if the table holds several rows, the others are
                    // ignored for the key.
                    dr = (dstLUPensionSchemeType.tblLUPensionSchemeTypeRow)rdtLUPensionSchemeType.Rows[0];

                    rlngPKLUPensionSchemeType = dr.lngPKLUPensionSchemeType;
                }
                return blnReturn;
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnReturn = false;
                // A bare throw keeps the original stack trace; the false assignment above is not
                // seen by the caller.
                throw;
            }
            catch (System.Exception exc)
            {
                blnReturn = false;
                throw;
            }
        }
        /// <summary>
        /// Loads the record with primary key vintPK into rdtLUPensionSchemeType through SelectRow
        /// and returns that call's result unchanged.
        /// </summary>
        public bool GetLUPensionSchemeTypeRow(
            int vintPK,
            ref dstLUPensionSchemeType.tblLUPensionSchemeTypeDataTable rdtLUPensionSchemeType)
        {
            //Declare variables and objects
            bool blnReturn = true;

            //Declare local variables
            clsDALLUPensionSchemeType clsDALLUPensionSchemeType = new clsDALLUPensionSchemeType();

            try
            {
                //Call dll to return row
                blnReturn = clsDALLUPensionSchemeType.SelectRow(
                    vintPK, ref rdtLUPensionSchemeType);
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
        /// Fills rdtLUPensionSchemeType with whatever SelectRows returns; filtering and order are
        /// left to the data layer.
        /// </summary>
        public bool GetLUPensionSchemeTypeRows(
            ref dstLUPensionSchemeType.tblLUPensionSchemeTypeDataTable rdtLUPensionSchemeType)
        {
            //Declare variables and objects
            bool blnReturn = true;

            //Declare local variables
            clsDALLUPensionSchemeType clsDALLUPensionSchemeType = new clsDALLUPensionSchemeType();

            try
            {
                //Call dll to return rows
                blnReturn = clsDALLUPensionSchemeType.SelectRows(
                    ref rdtLUPensionSchemeType);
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
        /// Deletes the record with key vintPK through DeleteRow. No validation or lookup happens
        /// first, so the outcome depends entirely on the data layer.
        /// </summary>
        public bool DeleteLUPensionSchemeTypeRow(
            int vintPK)
        {
            //Declare variables and objects
            bool blnReturn = true;

            //Declare local variables
            clsDALLUPensionSchemeType clsDALLUPensionSchemeType = new clsDALLUPensionSchemeType();

            try
            {
                //Call dll to delete row
                blnReturn = clsDALLUPensionSchemeType.DeleteRow(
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
        /// Forwards to DeleteRows, which takes no key or filter, so which records go is decided by
        /// the data layer alone.
        /// </summary>
        public bool DeleteLUPensionSchemeTypeRows()
        {
            //Declare variables and objects
            bool blnReturn = true;

            //Declare local variables
            clsDALLUPensionSchemeType clsDALLUPensionSchemeType = new clsDALLUPensionSchemeType();

            try
            {
                //Call dll to delete rows
                blnReturn = clsDALLUPensionSchemeType.DeleteRows();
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
        /// Validate-then-insert path. ValidateLUPensionSchemeType may add to rlsBLLMessage, and
        /// only on a true result is the row inserted and rintPKRowJustInserted set by the data
        /// layer.
        /// </summary>
        public bool InsertRow(
            dstLUPensionSchemeType.tblLUPensionSchemeTypeRow vdrLUPensionSchemeType,
            ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            //Declare variables and objects
            bool blnReturn = true;

            //Declare local variables
            clsDALLUPensionSchemeType clsDALLUPensionSchemeType = new clsDALLUPensionSchemeType();
            // A new validator is created per call, so this method keeps no validator between
            // calls.
            clsLUPensionSchemeTypeValidate clsLUPensionSchemeTypeValidate = new clsLUPensionSchemeTypeValidate();

            try
            {
                //Validation
                if (clsLUPensionSchemeTypeValidate.ValidateLUPensionSchemeType(
                    vdrLUPensionSchemeType, ref rlsBLLMessage))
                {
                    //Insert row
                    blnReturn = clsDALLUPensionSchemeType.InsertRow(
                        vdrLUPensionSchemeType, ref rintPKRowJustInserted);
                }
                else
                {
                    // A rejected row is never sent to the database; the caller learns why from
                    // rlsBLLMessage, and rintPKRowJustInserted is left unchanged.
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
        /// Same validate-then-insert path, but the insert runs on the caller's rcnn inside rtrn.
        /// Validation happens before any SQL, so a rejected row leaves the transaction as it was.
        /// </summary>
        public bool InsertRow(
            dstLUPensionSchemeType.tblLUPensionSchemeTypeRow vdrLUPensionSchemeType,
            ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage,
            ref System.Data.SqlClient.SqlConnection rcnn,
            ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            //Declare variables and objects
            bool blnReturn = true;

            //Declare local variables
            clsDALLUPensionSchemeType clsDALLUPensionSchemeType = new clsDALLUPensionSchemeType();
            clsLUPensionSchemeTypeValidate clsLUPensionSchemeTypeValidate = new clsLUPensionSchemeTypeValidate();

            try
            {
                //Validation
                if (clsLUPensionSchemeTypeValidate.ValidateLUPensionSchemeType(
                    vdrLUPensionSchemeType, ref rlsBLLMessage))
                {
                    //Insert row
                    blnReturn = clsDALLUPensionSchemeType.InsertRow(
                        vdrLUPensionSchemeType, ref rintPKRowJustInserted, ref rcnn,
                        ref rtrn);
                }
                else
                {
                    // A false return does not roll back rtrn; the caller decides what happens to
                    // the rest of the transaction.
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
        /// Validates the row and, if it passes, hands the whole row to UpdateRow, so the key inside
        /// vdrLUPensionSchemeType is what reaches the data layer.
        /// </summary>
        public bool UpdateRow(
            dstLUPensionSchemeType.tblLUPensionSchemeTypeRow vdrLUPensionSchemeType,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            //Declare variables and objects
            bool blnReturn = true;

            //Declare local variables
            clsDALLUPensionSchemeType clsDALLUPensionSchemeType = new clsDALLUPensionSchemeType();
            clsLUPensionSchemeTypeValidate clsLUPensionSchemeTypeValidate = new clsLUPensionSchemeTypeValidate();

            try
            {
                //Validation
                if (clsLUPensionSchemeTypeValidate.ValidateLUPensionSchemeType(
                    vdrLUPensionSchemeType, ref rlsBLLMessage))
                {
                    //Update row
                    blnReturn = clsDALLUPensionSchemeType.UpdateRow(
                        vdrLUPensionSchemeType);
                }
                else
                {
                    // Failing validation skips the update entirely and returns false.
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
        /// Transactional form of UpdateRow: it validates first, then updates on rcnn and rtrn so
        /// the change shares the caller's commit or rollback.
        /// </summary>
        public bool UpdateRow(
            dstLUPensionSchemeType.tblLUPensionSchemeTypeRow vdrLUPensionSchemeType,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref System.Data.SqlClient.SqlConnection rcnn,
            ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            //Declare variables and objects
            bool blnReturn = true;

            //Declare local variables
            clsDALLUPensionSchemeType clsDALLUPensionSchemeType = new clsDALLUPensionSchemeType();
            clsLUPensionSchemeTypeValidate clsLUPensionSchemeTypeValidate = new clsLUPensionSchemeTypeValidate();

            try
            {
                //Validation
                if (clsLUPensionSchemeTypeValidate.ValidateLUPensionSchemeType(
                    vdrLUPensionSchemeType, ref rlsBLLMessage))
                {
                    //Update row
                    blnReturn = clsDALLUPensionSchemeType.UpdateRow(
                        vdrLUPensionSchemeType, ref rcnn, ref rtrn);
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
        /// Chooses the operation from lngPKLUPensionSchemeType: a key above zero updates and zero
        /// or less inserts, reporting the new key in rintPKRowJustInserted. For example, key 3
        /// leads to an update and key 0 to an insert. No validator runs, and rlsBLLMessage is
        /// neither read nor written.
        /// </summary>
        public bool SaveRow(
            dstLUPensionSchemeType.tblLUPensionSchemeTypeRow vdrLUPensionSchemeType,
            ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            //Declare variables and objects
            bool blnReturn = true;

            //Declare local variables
            clsDALLUPensionSchemeType clsDALLUPensionSchemeType = new clsDALLUPensionSchemeType();

            try
            {
                // A key of zero or less is treated as a record not yet stored.
                if (vdrLUPensionSchemeType.lngPKLUPensionSchemeType > 0)
                {
                    // On the update path rintPKRowJustInserted is left as the caller passed it.
                    blnReturn = clsDALLUPensionSchemeType.UpdateRow(vdrLUPensionSchemeType);
                }
                else
                {
                    blnReturn = clsDALLUPensionSchemeType.InsertRow(vdrLUPensionSchemeType, ref rintPKRowJustInserted);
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
        /// Same key test as the overload above, with both the update and the insert running on the
        /// caller's rcnn and rtrn and without validation.
        /// </summary>
        public bool SaveRow(
            dstLUPensionSchemeType.tblLUPensionSchemeTypeRow vdrLUPensionSchemeType,
            ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage,
            ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            //Declare variables and objects
            bool blnReturn = true;

            //Declare local variables
            clsDALLUPensionSchemeType clsDALLUPensionSchemeType = new clsDALLUPensionSchemeType();

            try
            {
                if (vdrLUPensionSchemeType.lngPKLUPensionSchemeType > 0)
                {
                    blnReturn = clsDALLUPensionSchemeType.UpdateRow(vdrLUPensionSchemeType, ref rcnn, ref rtrn);
                }
                else
                {
                    // Only this branch assigns rintPKRowJustInserted, with the key the data layer
                    // reports for the new row.
                    blnReturn = clsDALLUPensionSchemeType.InsertRow(vdrLUPensionSchemeType, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
    }
}
