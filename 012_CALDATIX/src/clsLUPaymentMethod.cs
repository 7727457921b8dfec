/*
 * Business-layer wrapper over clsDALLUPaymentMethod for payment-method records: each method builds
 * a fresh DAL object, makes one call on it and returns that call's bool. Insert and update first
 * run clsLUPaymentMethodValidate on the caller's message list and reach the database only if it
 * passes, while SaveRow picks update or insert from the row's key. Overloads taking a
 * SqlConnection and SqlTransaction pass both through, so the DAL works inside the caller's
 * transaction. Every catch rethrows, so exceptions reach the caller instead of becoming a false
 * result.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using BELNETIX;
using DraleRix;

namespace CALDATIX
{
    public class clsLUPaymentMethod
    {
        /// <summary>
        /// Resolves a payment method name to its key: the DAL fills rdtLUPaymentMethod, and on
        /// success the first row's lngPKLUPaymentMethod is copied into rlngPKLUPaymentMethod. On a
        /// false result the key argument is left as passed in.
        /// </summary>
        public bool GetPKFromPaymentMethodName(ref dstLUPaymentMethod.tblLUPaymentMethodDataTable rdtLUPaymentMethod, String vstrPaymentMethod, ref int rlngPKLUPaymentMethod)
        {

            bool lflgSuccessBln = true;

            clsDALLUPaymentMethod lobjDALLUPaymentMethod = new clsDALLUPaymentMethod();

            try
            {
             
                // Only a true result from the DAL leads to reading a row; a false result skips
                // straight to the return.
                lflgSuccessBln = lobjDALLUPaymentMethod.SelectPKFromPaymentMethod(ref rdtLUPaymentMethod, vstrPaymentMethod);

                if (lflgSuccessBln)
                {
                    // Depends on the DAL returning true only when at least one row was loaded,
                    // because Rows[0] on an empty table throws IndexOutOfRangeException, which the
                    // general catch rethrows. If several rows match, the first in the table's
                    // order wins.
                    dstLUPaymentMethod.tblLUPaymentMethodRow lrowLUPaymentMethod = (dstLUPaymentMethod.tblLUPaymentMethodRow)rdtLUPaymentMethod.Rows[0];
                    rlngPKLUPaymentMethod = lrowLUPaymentMethod.lngPKLUPaymentMethod;
                }

            }

            catch (SqlException)
            {
                lflgSuccessBln = false;
                // The bare throw passes the SqlException up with its original stack trace, so a
                // database error never shows up as a false return value.
                throw;
            }

            catch (Exception)
            {
                lflgSuccessBln = false;
                throw;
            }

            // Reached only when nothing was thrown, so false here always comes from the DAL's own
            // result.
            return lflgSuccessBln;

        }

        /// <summary>
        /// Loads the row keyed by vintPK into the caller's typed table through SelectRow and
        /// returns the DAL's bool unchanged.
        /// </summary>
        public bool GetLUPaymentMethodRow(int vintPK, ref dstLUPaymentMethod.tblLUPaymentMethodDataTable rdtLUPaymentMethod)
        {

            bool lflgSuccessBln = true;

            clsDALLUPaymentMethod lobjDALLUPaymentMethod = new clsDALLUPaymentMethod();

            try
            {
             
                lflgSuccessBln = lobjDALLUPaymentMethod.SelectRow(vintPK, ref rdtLUPaymentMethod);

            }

            catch (SqlException e)
            {
                lflgSuccessBln = false;
                // throw e rethrows the same exception object, but its stack trace now begins at
                // this line rather than inside the DAL, unlike the bare throw in
                // GetPKFromPaymentMethodName.
                throw e;
            }

            catch (Exception F)
            {
                lflgSuccessBln = false;
                throw F;
            }

            return lflgSuccessBln;

        }

        public bool GetLUPaymentMethodRows(ref dstLUPaymentMethod.tblLUPaymentMethodDataTable rdtLUPaymentMethod)
        {

            bool lflgSuccessBln = true;

            clsDALLUPaymentMethod lobjDALLUPaymentMethod = new clsDALLUPaymentMethod();

            try
            {
             
                lflgSuccessBln = lobjDALLUPaymentMethod.SelectRows(ref rdtLUPaymentMethod);

            }

            catch (SqlException e)
            {
                lflgSuccessBln = false;
                throw e;
            }

            catch (Exception F)
            {
                lflgSuccessBln = false;
                throw F;
            }

            return lflgSuccessBln;

        }

        /// <summary>
        /// Removes the row keyed by vintPK; no check runs at this level before the delete.
        /// </summary>
        public bool DeleteLUPaymentMethodRow(int vintPK)
        {

            bool lflgSuccessBln = true;

            clsDALLUPaymentMethod lobjDALLUPaymentMethod = new clsDALLUPaymentMethod();

            try
            {
             
                lflgSuccessBln = lobjDALLUPaymentMethod.DeleteRow(vintPK);

            }

            catch (SqlException e)
            {
                lflgSuccessBln = false;
                throw e;
            }

            catch (Exception F)
            {
                lflgSuccessBln = false;
                throw F;
            }

            return lflgSuccessBln;

        }

        public bool DeleteLUPaymentMethodRows()
        {

            bool lflgSuccessBln = true;

            clsDALLUPaymentMethod lobjDALLUPaymentMethod = new clsDALLUPaymentMethod();

            try
            {
             
                // DeleteRows takes no argument, so this method gives the DAL nothing to narrow the
                // delete by.
                lflgSuccessBln = lobjDALLUPaymentMethod.DeleteRows();

            }

            catch (SqlException e)
            {
                lflgSuccessBln = false;
                throw e;
            }

            catch (Exception F)
            {
                lflgSuccessBln = false;
                throw F;
            }

            return lflgSuccessBln;

        }

        /// <summary>
        /// Validates the row and inserts it only when validation passes; on success the DAL is
        /// handed rintPKRowJustInserted for the new key.
        /// </summary>
        public bool InsertRow(dstLUPaymentMethod.tblLUPaymentMethodRow vdrLUPaymentMethod, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {

            bool lflgSuccessBln = true;

            clsDALLUPaymentMethod lobjDALLUPaymentMethod = new clsDALLUPaymentMethod();
            clsLUPaymentMethodValidate lobjLUPaymentMethodValidate = new clsLUPaymentMethodValidate();

            try
            {
                // The validator runs inside the try, so its exceptions are rethrown like the
                // DAL's, and rlsBLLMessage goes to it by ref, so any messages it holds afterwards
                // reach the caller along with a false result.
                if (lobjLUPaymentMethodValidate.ValidateLUPaymentMethod(vdrLUPaymentMethod, ref rlsBLLMessage))
                {
                    lflgSuccessBln = lobjDALLUPaymentMethod.InsertRow(vdrLUPaymentMethod, ref rintPKRowJustInserted);
                }
                else
                {
                    // A rejected row never reaches the DAL, and rintPKRowJustInserted keeps the
                    // value the caller passed in.
                    lflgSuccessBln = false;
                }

            }

            catch (SqlException e)
            {
                lflgSuccessBln = false;
                throw e;
            }

            catch (Exception F)
            {
                lflgSuccessBln = false;
                throw F;
            }

            return lflgSuccessBln;

        }

        // Insert with controlled exception transactions
        public bool InsertRow(dstLUPaymentMethod.tblLUPaymentMethodRow vdrLUPaymentMethod, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {

            // Validates and then inserts, like the plain InsertRow, but the insert runs on the
            // caller's rcnn and rtrn. Nothing here opens, commits or rolls back, so the caller
            // must end the transaction whether this returns false or throws.
            bool lflgSuccessBln = true;

            clsDALLUPaymentMethod lobjDALLUPaymentMethod = new clsDALLUPaymentMethod();
            clsLUPaymentMethodValidate lobjLUPaymentMethodValidate = new clsLUPaymentMethodValidate();

            try
            {
                if (lobjLUPaymentMethodValidate.ValidateLUPaymentMethod(vdrLUPaymentMethod, ref rlsBLLMessage))
                {
                    // The connection and transaction go by ref, so the DAL may reassign the
                    // caller's variables as well as use them.
                    lflgSuccessBln = lobjDALLUPaymentMethod.InsertRow(vdrLUPaymentMethod, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    lflgSuccessBln = false;
                }

            }

            catch (SqlException e)
            {
                lflgSuccessBln = false;
                throw e;
            }

            catch (Exception F)
            {
                lflgSuccessBln = false;
                throw F;
            }

            return lflgSuccessBln;

        }

        /// <summary>
        /// Validates, then updates through the DAL. No key comes back, because the row already
        /// carries lngPKLUPaymentMethod.
        /// </summary>
        public bool UpdateRow(dstLUPaymentMethod.tblLUPaymentMethodRow vdrLUPaymentMethod, ref List<clsBLLMessage> rlsBLLMessage)
        {

            bool lflgSuccessBln = true;

            clsDALLUPaymentMethod lobjDALLUPaymentMethod = new clsDALLUPaymentMethod();
            clsLUPaymentMethodValidate lobjLUPaymentMethodValidate = new clsLUPaymentMethodValidate();

            try
            {
                if (lobjLUPaymentMethodValidate.ValidateLUPaymentMethod(vdrLUPaymentMethod, ref rlsBLLMessage))
                {
                    lflgSuccessBln = lobjDALLUPaymentMethod.UpdateRow(vdrLUPaymentMethod);
                }
                else
                {
                    lflgSuccessBln = false;
                }

            }

            catch (SqlException e)
            {
                lflgSuccessBln = false;
                throw e;
            }

            catch (Exception F)
            {
                lflgSuccessBln = false;
                throw F;
            }

            return lflgSuccessBln;

        }

        // Update with controlled exception transactions
        public bool UpdateRow(dstLUPaymentMethod.tblLUPaymentMethodRow vdrLUPaymentMethod, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {

            // Validated update enlisted in the caller's transaction; on a false result or an
            // exception, rollback is left to whoever owns rtrn.
            bool lflgSuccessBln = true;

            clsDALLUPaymentMethod lobjDALLUPaymentMethod = new clsDALLUPaymentMethod();
            clsLUPaymentMethodValidate lobjLUPaymentMethodValidate = new clsLUPaymentMethodValidate();

            try
            {
                if (lobjLUPaymentMethodValidate.ValidateLUPaymentMethod(vdrLUPaymentMethod, ref rlsBLLMessage))
                {
                    lflgSuccessBln = lobjDALLUPaymentMethod.UpdateRow(vdrLUPaymentMethod, ref rcnn, ref rtrn);
                }
                else
                {
                    lflgSuccessBln = false;
                }

            }

            catch (SqlException e)
            {
                lflgSuccessBln = false;
                throw e;
            }

            catch (Exception F)
            {
                lflgSuccessBln = false;
                throw F;
            }

            return lflgSuccessBln;

        }

        /// <summary>
        /// Chooses between update and insert from the row's key and sends the row straight to the
        /// matching DAL call.
        /// </summary>
        public bool SaveRow(dstLUPaymentMethod.tblLUPaymentMethodRow vdrLUPaymentMethod, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {

            bool lflgSuccessBln = true;

            clsDALLUPaymentMethod lobjDALLUPaymentMethod = new clsDALLUPaymentMethod();

            try
            {
                // A key above zero means update; zero or below means insert. For example, key 12
                // goes to UpdateRow and leaves rintPKRowJustInserted untouched, while key 0 goes
                // to InsertRow, which is handed rintPKRowJustInserted for the new key.
                if (vdrLUPaymentMethod.lngPKLUPaymentMethod > 0)
                {
                    lflgSuccessBln = lobjDALLUPaymentMethod.UpdateRow(vdrLUPaymentMethod);
                }
                else
                {
                    lflgSuccessBln = lobjDALLUPaymentMethod.InsertRow(vdrLUPaymentMethod, ref rintPKRowJustInserted);
                }

            }

            catch (SqlException e)
            {
                lflgSuccessBln = false;
                throw e;
            }

            catch (Exception F)
            {
                lflgSuccessBln = false;
                throw F;
            }

            return lflgSuccessBln;

        }

        // Save with controlled exception transactions
        public bool SaveRow(dstLUPaymentMethod.tblLUPaymentMethodRow vdrLUPaymentMethod, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {

            // Uses the same key test as SaveRow, with whichever DAL call is chosen running on the
            // caller's rcnn and rtrn.
            bool lflgSuccessBln = true;

            clsDALLUPaymentMethod lobjDALLUPaymentMethod = new clsDALLUPaymentMethod();

            try
            {
                if (vdrLUPaymentMethod.lngPKLUPaymentMethod > 0)
                {
                    lflgSuccessBln = lobjDALLUPaymentMethod.UpdateRow(vdrLUPaymentMethod, ref rcnn, ref rtrn);
                }
                else
                {
                    lflgSuccessBln = lobjDALLUPaymentMethod.InsertRow(vdrLUPaymentMethod, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }

            }

            catch (SqlException e)
            {
                lflgSuccessBln = false;
                throw e;
            }

            catch (Exception F)
            {
                lflgSuccessBln = false;
                throw F;
            }

            return lflgSuccessBln;

        }
    }
}
