/*
 * Business-layer front for section-activity records: each method builds a fresh
 * clsDALSectionActivity, forwards its arguments, and hands back the data-access bool. Insert and
 * update methods first run clsSectionActivityValidate and skip the data-access call when it
 * returns false, while SaveRow chooses update or insert from the row's key without validating.
 * Every write has a twin taking a connection and transaction by ref, so a caller can group several
 * writes in one transaction that it opens, commits and rolls back itself. Errors from either layer
 * reach the caller as rethrown exceptions, not as a false result.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using DraleRix;
using BELNETIX;

namespace CALDATIX
{
    /// <summary>
    /// Holds no fields, so instances carry no state between calls and each call stands alone.
    /// </summary>
    public class clsSectionActivity
    {
        #region Selects

        /// <summary>
        /// Loads the record whose key is vintPK into rdtSectionActivity; the table goes by ref so
        /// the data-access layer can fill it or swap in a new instance, and the bool is whatever
        /// SelectRow reports.
        /// </summary>
        public bool GetSectionActivityRow(int vintPK, ref dstSectionActivity.tblSectionActivityDataTable rdtSectionActivity)
        {
            bool flgSuccess = true;
            clsDALSectionActivity objDALSectionActivity = new clsDALSectionActivity();

            try
            {
                flgSuccess = objDALSectionActivity.SelectRow(vintPK, ref rdtSectionActivity);
            }
            catch (SqlException sqlError)
            {
                flgSuccess = false;
                throw sqlError;
            }
            catch (Exception error)
            {
                flgSuccess = false;
                throw error;
            }

            return (flgSuccess);
        }

        /// <summary>
        /// Same as GetSectionActivityRow but with no key, so which rows end up in
        /// rdtSectionActivity is decided by SelectRows alone.
        /// </summary>
        public bool GetSectionActivityRows(ref dstSectionActivity.tblSectionActivityDataTable rdtSectionActivity)
        {
            bool flgSuccess = true;
            clsDALSectionActivity objDALSectionActivity = new clsDALSectionActivity();

            try
            {
                flgSuccess = objDALSectionActivity.SelectRows(ref rdtSectionActivity);
            }
            catch (SqlException sqlError)
            {
                flgSuccess = false;
                throw sqlError;
            }
            catch (Exception error)
            {
                flgSuccess = false;
                throw error;
            }

            return (flgSuccess);
        }
        #endregion

        #region Deletes

        /// <summary>
        /// Removes the record keyed by vintPK; no validation or existence check runs first, so the
        /// result comes straight from DeleteRow.
        /// </summary>
        public bool DeleteSectionActivityRow(int vintPK)
        {
            bool flgSuccess = true;
            clsDALSectionActivity objDALSectionActivity = new clsDALSectionActivity();

            try
            {
                flgSuccess = objDALSectionActivity.DeleteRow(vintPK);
            }
            catch (SqlException sqlError)
            {
                flgSuccess = false;
                throw sqlError;
            }
            catch (Exception error)
            {
                flgSuccess = false;
                throw error;
            }

            return (flgSuccess);
        }

        /// <summary>
        /// Takes no key or filter; how many rows go is set entirely by DeleteRows, and its bool is
        /// returned unchanged.
        /// </summary>
        public bool DeleteSectionActivityRows()
        {
            bool flgSuccess = true;
            clsDALSectionActivity objDALSectionActivity = new clsDALSectionActivity();

            try
            {
                flgSuccess = objDALSectionActivity.DeleteRows();
            }
            catch (SqlException sqlError)
            {
                flgSuccess = false;
                throw sqlError;
            }
            catch (Exception error)
            {
                flgSuccess = false;
                throw error;
            }

            return (flgSuccess);
        }
        #endregion

        #region Inserts

        /// <summary>
        /// Validates the row, then inserts it on the data-access layer's own connection. On success
        /// rintPKRowJustInserted holds the key the data-access layer returns; if validation fails
        /// no insert is attempted, that ref value is left as the caller set it, and the method
        /// returns false with any validator messages left in rlsBLLMessage.
        /// </summary>
        public bool InsertRow(
            dstSectionActivity.tblSectionActivityRow vdrSectionActivity,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool flgSuccess = true;
            clsDALSectionActivity objDALSectionActivity = new clsDALSectionActivity();
            clsSectionActivityValidate objSectionActivityValidate = new clsSectionActivityValidate();

            try
            {
                // Validation must come first: the list goes by ref so messages the validator adds
                // are visible to the caller after a false return.
                if (objSectionActivityValidate.ValidateSectionActivity(vdrSectionActivity, ref rlsBLLMessage))
                {
                    flgSuccess = objDALSectionActivity.InsertRow(vdrSectionActivity, ref rintPKRowJustInserted);
                }
                else { flgSuccess = false; }
            }
            catch (SqlException sqlError)
            {
                flgSuccess = false;
                throw sqlError;
            }
            catch (Exception error)
            {
                flgSuccess = false;
                throw error;
            }

            return (flgSuccess);
        }

        /// <summary>
        /// Transactional twin of the insert above: rcnn and rtrn pass straight to the data-access
        /// layer, and nothing here opens, commits or rolls back, so after a false from validation
        /// the transaction's fate is still the caller's to decide.
        /// </summary>
        public bool InsertRow(
            dstSectionActivity.tblSectionActivityRow vdrSectionActivity,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {
            bool flgSuccess = true;
            clsDALSectionActivity objDALSectionActivity = new clsDALSectionActivity();
            clsSectionActivityValidate objSectionActivityValidate = new clsSectionActivityValidate();

            try
            {
                if (objSectionActivityValidate.ValidateSectionActivity(vdrSectionActivity, ref rlsBLLMessage))
                {
                    flgSuccess = objDALSectionActivity.InsertRow(vdrSectionActivity, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else { flgSuccess = false; }
            }
            catch (SqlException sqlError)
            {
                flgSuccess = false;
                throw sqlError;
            }
            catch (Exception error)
            {
                flgSuccess = false;
                throw error;
            }

            return (flgSuccess);
        }
        #endregion

        #region Updates

        /// <summary>
        /// Validates, then updates the stored record matching the row; no key is returned since the
        /// row already carries it. A failed validation returns false without touching the database.
        /// </summary>
        public bool UpdateRow(
            dstSectionActivity.tblSectionActivityRow vdrSectionActivity,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool flgSuccess = true;
            clsDALSectionActivity objDALSectionActivity = new clsDALSectionActivity();
            clsSectionActivityValidate objSectionActivityValidate = new clsSectionActivityValidate();

            try
            {
                if (objSectionActivityValidate.ValidateSectionActivity(vdrSectionActivity, ref rlsBLLMessage))
                {
                    flgSuccess = objDALSectionActivity.UpdateRow(vdrSectionActivity);
                }
                else { flgSuccess = false; }
            }
            catch (SqlException sqlError)
            {
                flgSuccess = false;
                throw sqlError;
            }
            catch (Exception error)
            {
                flgSuccess = false;
                throw error;
            }

            return (flgSuccess);
        }

        /// <summary>
        /// Same flow as UpdateRow above, enlisted in the caller's connection and transaction, which
        /// stay under the caller's control whatever the outcome.
        /// </summary>
        public bool UpdateRow(
            dstSectionActivity.tblSectionActivityRow vdrSectionActivity,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {
            bool flgSuccess = true;
            clsDALSectionActivity objDALSectionActivity = new clsDALSectionActivity();
            clsSectionActivityValidate objSectionActivityValidate = new clsSectionActivityValidate();

            try
            {
                if (objSectionActivityValidate.ValidateSectionActivity(vdrSectionActivity, ref rlsBLLMessage))
                {
                    flgSuccess = objDALSectionActivity.UpdateRow(vdrSectionActivity, ref rcnn, ref rtrn);
                }
                else { flgSuccess = false; }
            }
            catch (SqlException sqlError)
            {
                flgSuccess = false;
                throw sqlError;
            }
            catch (Exception error)
            {
                flgSuccess = false;
                throw error;
            }

            return (flgSuccess);
        }
        #endregion

        #region Saves

        /// <summary>
        /// Upserts by key without running the validator; the row goes straight to the data-access
        /// layer.
        /// </summary>
        public bool SaveRow(dstSectionActivity.tblSectionActivityRow vdrSectionActivity, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool flgSuccess = true;
            clsDALSectionActivity objDALSectionActivity = new clsDALSectionActivity();

            try
            {
                // A positive key marks an existing record: lngPKSectionActivity of 15 goes to
                // UpdateRow and leaves rintPKRowJustInserted untouched, while 0 or any negative
                // value such as -1 goes to InsertRow.
                if (vdrSectionActivity.lngPKSectionActivity > 0)
                {
                    flgSuccess = objDALSectionActivity.UpdateRow(vdrSectionActivity);
                }
                else
                {
                    // On this path rintPKRowJustInserted is the only way the caller learns the new
                    // record's key.
                    flgSuccess = objDALSectionActivity.InsertRow(vdrSectionActivity, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException sqlError)
            {
                flgSuccess = false;
                throw sqlError;
            }
            catch (Exception error)
            {
                flgSuccess = false;
                throw error;
            }

            return (flgSuccess);
        }

        /// <summary>
        /// Transactional form of SaveRow: the same key test picks update or insert, both run on
        /// rcnn and rtrn, and the caller remains responsible for committing or rolling back.
        /// </summary>
        public bool SaveRow(dstSectionActivity.tblSectionActivityRow vdrSectionActivity, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool flgSuccess = true;
            clsDALSectionActivity objDALSectionActivity = new clsDALSectionActivity();

            try
            {
                // Same rule as the plain SaveRow: a key greater than 0 updates, anything else
                // inserts.
                if (vdrSectionActivity.lngPKSectionActivity > 0)
                {
                    flgSuccess = objDALSectionActivity.UpdateRow(vdrSectionActivity, ref rcnn, ref rtrn);
                }
                else
                {
                    flgSuccess = objDALSectionActivity.InsertRow(vdrSectionActivity, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException sqlError)
            {
                flgSuccess = false;
                throw sqlError;
            }
            catch (Exception error)
            {
                flgSuccess = false;
                throw error;
            }

            return (flgSuccess);
        }
        #endregion

        #region RelateTable
        /// <summary>
        /// Returns in rdtSectionActivity the rows linked to the section key vintFK, through
        /// SelectByFKSection; the bool is the data-access result unchanged.
        /// </summary>
        public bool GetRowsByFKSection(int vintFK, ref dstSectionActivity.tblSectionActivityDataTable rdtSectionActivity)
        {
            bool flgSuccess = true;
            clsDALSectionActivity objDALSectionActivity = new clsDALSectionActivity();

            try
            {
                flgSuccess = objDALSectionActivity.SelectByFKSection(vintFK, ref rdtSectionActivity);
            }
            catch (SqlException sqlError)
            {
                flgSuccess = false;
                throw sqlError;
            }
            catch (Exception error)
            {
                flgSuccess = false;
                throw error;
            }

            return (flgSuccess);
        }
        /// <summary>
        /// Mirror of GetRowsByFKSection for the activity side of the link, filtering on vintFK via
        /// SelectByFKActivity.
        /// </summary>
        public bool GetRowsByFKActivity(int vintFK, ref dstSectionActivity.tblSectionActivityDataTable rdtSectionActivity)
        {
            bool flgSuccess = true;
            clsDALSectionActivity objDALSectionActivity = new clsDALSectionActivity();

            try
            {
                flgSuccess = objDALSectionActivity.SelectByFKActivity(vintFK, ref rdtSectionActivity);
            }
            catch (SqlException sqlError)
            {
                flgSuccess = false;
                throw sqlError;
            }
            catch (Exception error)
            {
                flgSuccess = false;
                throw error;
            }

            return (flgSuccess);
        }
        /// <summary>
        /// Deletes by section key rather than by record key, through DeleteByFKSection; nothing is
        /// validated beforehand and the data-access bool is returned.
        /// </summary>
        public bool DeleteRowsByFKSection(int vintFK)
        {
            bool flgSuccess = true;
            clsDALSectionActivity objDALSectionActivity = new clsDALSectionActivity();

            try
            {
                flgSuccess = objDALSectionActivity.DeleteByFKSection(vintFK);
            }
            catch (SqlException sqlError)
            {
                flgSuccess = false;
                throw sqlError;
            }
            catch (Exception error)
            {
                flgSuccess = false;
                throw error;
            }

            return (flgSuccess);
        }
        /// <summary>
        /// Activity-key counterpart of DeleteRowsByFKSection, forwarding vintFK to
        /// DeleteByFKActivity.
        /// </summary>
        public bool DeleteRowsByFKActivity(int vintFK)
        {
            bool flgSuccess = true;
            clsDALSectionActivity objDALSectionActivity = new clsDALSectionActivity();

            try
            {
                flgSuccess = objDALSectionActivity.DeleteByFKActivity(vintFK);
            }
            catch (SqlException sqlError)
            {
                flgSuccess = false;
                throw sqlError;
            }
            catch (Exception error)
            {
                flgSuccess = false;
                throw error;
            }

            return (flgSuccess);
        }
        #endregion
    }
}
