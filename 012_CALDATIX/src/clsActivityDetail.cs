/*
 * Business-layer wrapper over clsDALActivityDetail for activity detail rows. Each call builds its
 * own data-access object, forwards to the matching select, delete, insert or update, and returns
 * that object's boolean. InsertRow and UpdateRow first run clsActivityDetailValidate, which fills
 * the caller's message list, and skip the database when validation fails. The SaveRow overloads
 * choose insert or update from the primary key alone. Overloads taking a SqlConnection and
 * SqlTransaction pass them through, so the write happens inside the caller's transaction, which
 * this class neither commits nor rolls back. SaveActivityDetail ties these together to close an
 * activity's open progress row and, on a switch to Assigned, start a new one.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using BELNETIX;
using System.Linq;
using Enums = DraleRix.WorkManagement.Enums;
using DraleRix.Generic;
using clsDefaultColumnValues = DraleRix.Generic.Constants.clsDefaultColumnValues;

namespace CALDATIX
{
    public class clsActivityDetail
    {
        /// <summary>
        /// Fills rdtActivityDetail with the row whose key is vintPK and returns the data layer's
        /// result; the table is passed by ref, so the data layer may fill or replace the caller's
        /// instance.
        /// </summary>
        public bool GetActivityDetailRow(int vintPK, ref dstActivityDetail.tblActivityDetailDataTable rdtActivityDetail)
        {
            bool blnReturn = true;
            var dalActivityDetail = new clsDALActivityDetail();

            try
            {
                // A false result here comes only from the data layer, because both catch blocks
                // below rethrow rather than return.
                blnReturn = dalActivityDetail.SelectRow(vintPK, ref rdtActivityDetail);
            }
            catch ( SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Loads every activity detail row into the caller's table through the data layer's
        /// SelectRows.
        /// </summary>
        public bool GetActivityDetailRows(ref dstActivityDetail.tblActivityDetailDataTable rdtActivityDetail)
        {
            bool blnReturn = true;
            var dalActivityDetail = new clsDALActivityDetail();

            try
            {
                blnReturn = dalActivityDetail.SelectRows(ref rdtActivityDetail);
            }
            catch ( SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Deletes the single row keyed by vintPK and returns whatever the data layer reports.
        /// </summary>
        public bool DeleteActivityDetailRow(int vintPK)
        {
            bool blnReturn = true;
            var dalActivityDetail = new clsDALActivityDetail();

            try
            {
                blnReturn = dalActivityDetail.DeleteRow(vintPK);
            }
            catch ( SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// DeleteRows takes no key, so nothing here narrows what it removes.
        /// </summary>
        public bool DeleteActivityDetailRows()
        {
            bool blnReturn = true;
            var dalActivityDetail = new clsDALActivityDetail();

            try
            {
                blnReturn = dalActivityDetail.DeleteRows();
            }
            catch ( SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Validates the row first and inserts only if validation passes; on success
        /// rintPKRowJustInserted receives the new key from the data layer.
        /// </summary>
        public bool InsertRow(dstActivityDetail.tblActivityDetailRow vdrActivityDetail, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLError)
        {
            bool blnReturn = true;
            var dalActivityDetail = new clsDALActivityDetail();
            var vldActivityDetail = new clsActivityDetailValidate();
            try
            {
                // The validator appends any problems to rlsBLLError, so callers should read that
                // list when this method returns false without throwing.
                if (vldActivityDetail.ValidateActivityDetail(vdrActivityDetail, ref rlsBLLError))
                {
                    blnReturn = dalActivityDetail.InsertRow(vdrActivityDetail, ref rintPKRowJustInserted);
                }
                else
                {
                    // Validation failed: the database is not touched and the caller sees false.
                    blnReturn = false;
                }
            }
            catch ( SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Same as the plain InsertRow, but the insert runs on the caller's connection and
        /// transaction, so it commits or rolls back with the caller's other work; nothing here ends
        /// the transaction.
        /// </summary>
        public bool InsertRow(dstActivityDetail.tblActivityDetailRow vdrActivityDetail, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLError, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturn = true;
            var dalActivityDetail = new clsDALActivityDetail();
            var vldActivityDetail = new clsActivityDetailValidate();
            try
            {
                if (vldActivityDetail.ValidateActivityDetail(vdrActivityDetail, ref rlsBLLError))
                {
                    blnReturn = dalActivityDetail.InsertRow(vdrActivityDetail, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch ( SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Validates, then updates the existing row identified by its key; when validation fails no
        /// update is issued.
        /// </summary>
        public bool UpdateRow(dstActivityDetail.tblActivityDetailRow vdrActivityDetail, ref List<clsBLLMessage> rlsBLLError)
        {
            bool blnReturn = true;
            var dalActivityDetail = new clsDALActivityDetail();
            var vldActivityDetail = new clsActivityDetailValidate();
            try
            {
                if (vldActivityDetail.ValidateActivityDetail(vdrActivityDetail, ref rlsBLLError))
                {
                    blnReturn = dalActivityDetail.UpdateRow(vdrActivityDetail);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch ( SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Transactional form of UpdateRow; the connection and transaction are handed to the data
        /// layer unchanged.
        /// </summary>
        public bool UpdateRow(dstActivityDetail.tblActivityDetailRow vdrActivityDetail, ref List<clsBLLMessage> rlsBLLError, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturn = true;
            var dalActivityDetail = new clsDALActivityDetail();
            var vldActivityDetail = new clsActivityDetailValidate();
            try
            {
                if (vldActivityDetail.ValidateActivityDetail(vdrActivityDetail, ref rlsBLLError))
                {
                    blnReturn = dalActivityDetail.UpdateRow(vdrActivityDetail, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch ( SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Upserts by key: a positive lngPKActivityDetail updates, anything else inserts. Unlike
        /// InsertRow and UpdateRow, this overload calls the data layer directly, so the validator
        /// is not run and rlsBLLError is left as the caller passed it.
        /// </summary>
        public bool SaveRow(dstActivityDetail.tblActivityDetailRow vdrActivityDetail, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLError)
        {
            bool blnReturn = true;
            var dalActivityDetail = new clsDALActivityDetail();

            try
            {
                // Example: a row with key 15 is updated; a freshly created row whose key is 0 or
                // negative is inserted, and its new key is written to rintPKRowJustInserted.
                if (vdrActivityDetail.lngPKActivityDetail > 0)
                {
                    blnReturn = dalActivityDetail.UpdateRow(vdrActivityDetail);
                }
                else
                {
                    blnReturn = dalActivityDetail.InsertRow(vdrActivityDetail, ref rintPKRowJustInserted);
                }
            }
            catch ( SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Transactional upsert with the same key test and, likewise, no validation step.
        /// </summary>
        public bool SaveRow(dstActivityDetail.tblActivityDetailRow vdrActivityDetail, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLError, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturn = true;
            var dalActivityDetail = new clsDALActivityDetail();

            try
            {
                if (vdrActivityDetail.lngPKActivityDetail > 0)
                {
                    blnReturn = dalActivityDetail.UpdateRow(vdrActivityDetail, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = dalActivityDetail.InsertRow(vdrActivityDetail, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch ( SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Loads the rows whose assigned-to foreign key equals vintFK.
        /// </summary>
        public bool GetRowsByFKAssignedTo(int vintFK, ref dstActivityDetail.tblActivityDetailDataTable rdtActivityDetail)
        {
            bool blnReturn = true;
            var dalActivityDetail = new clsDALActivityDetail();

            try
            {
                blnReturn = dalActivityDetail.SelectByFKAssignedTo(vintFK, ref rdtActivityDetail);
            }
            catch ( SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Loads every detail row for one activity; SaveActivityDetail uses this to find the
        /// activity's open progress row.
        /// </summary>
        public bool GetRowsByFKActivity(int vintFK, ref dstActivityDetail.tblActivityDetailDataTable rdtActivityDetail)
        {
            bool blnReturn = true;
            var dalActivityDetail = new clsDALActivityDetail();

            try
            {
                blnReturn = dalActivityDetail.SelectByFKActivity(vintFK, ref rdtActivityDetail);
            }
            catch ( SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Records a change of progress for an activity. It reads the activity's detail rows and
        /// stamps the current time as the end of the first row still carrying the default end date.
        /// Only when the new progress is Assigned does it insert a new row starting now. For
        /// example, moving activity 7 to Assigned for assignee 3 closes its open row and inserts
        /// one with lngFKActivity 7, lngFKAssignedTo 3 and lngenmProgress set to the integer value
        /// of Assigned.
        /// </summary>
        public Boolean SaveActivityDetail(Enums.ActivityProgress venmNewActivityProgress, Int32 vintPKActivity, Int32 vintPKAssignedTo)
        {
            Boolean blnReturn = true;
            int intNewPK = 0;
            var lstMessages = new List<clsBLLMessage>();

            int intBLLActivity = 0;
            dstActivityDetail.tblActivityDetailDataTable tblActivityDetail = new dstActivityDetail.tblActivityDetailDataTable();
            dstActivityDetail.tblActivityDetailRow drActivityDetail = (dstActivityDetail.tblActivityDetailRow)tblActivityDetail.NewRow();
            // A separate instance handles the nested calls; the class has no fields, so this
            // behaves the same as calling the methods on the current object.
            clsActivityDetail clsActivityDetail = new clsActivityDetail();

            try
            {
                intBLLActivity = vintPKActivity;
                blnReturn = clsActivityDetail.GetRowsByFKActivity(intBLLActivity, ref tblActivityDetail);
                // If the read fails, the close step is skipped, but the Assigned branch below
                // still runs.
                if (blnReturn)
                {
                    //// Look for first Detail Row With 'No End Date'.
                    drActivityDetail = (from d in tblActivityDetail
                                        where d.dtmEnd <= clsDefaultColumnValues.dtm_DEFAULT_VALUE
                                        select d)
                                        .FirstOrDefault();

                    //// Found a "Current Progress Record". Record the End Here!!
                    if (drActivityDetail != null)
                    {
                        // The query treated an end date at or before the default column value as
                        // unset; any further open rows for the same activity are left as they are.
                        drActivityDetail.dtmEnd = DateTime.Now;
                        // This goes through the validating UpdateRow; if validation fails, the row
                        // is not saved, and its messages land in the local lstMessages, which is
                        // never returned to the caller.
                        blnReturn = clsActivityDetail.UpdateRow(drActivityDetail, ref lstMessages);
                    }
                }

                //// If the NEW Progress is - "Assigned"
                if (venmNewActivityProgress == Enums.ActivityProgress.Assigned)
                {
                    //// Then we need to Record the Current Date and Time as the StartDate.
                    drActivityDetail = (dstActivityDetail.tblActivityDetailRow)tblActivityDetail.NewRow();
                    // Created and start times come from separate DateTime.Now calls, so they can
                    // differ by a few ticks.
                    drActivityDetail.dtmCreated = DateTime.Now;
                    drActivityDetail.dtmStart = DateTime.Now;
                    drActivityDetail.lngFKActivity = vintPKActivity;
                    drActivityDetail.lngFKAssignedTo = vintPKAssignedTo;
                    // SaveRow inserts when the row's key is not positive, and the key it receives
                    // goes into intNewPK, which is not returned. Its result overwrites blnReturn,
                    // so a failed close above is not reported whenever this branch runs.
                    drActivityDetail.lngenmProgress = (Int32)venmNewActivityProgress;

                    //// Create a NEW "Activity Detail Record".
                    blnReturn = clsActivityDetail.SaveRow(drActivityDetail, ref intNewPK, ref lstMessages);
                }
            }
            catch (Exception ex)
            {
                // Any failure from the reads or writes reaches the caller as an exception rather
                // than as false.
                throw ex;
            }

            // When the progress is not Assigned, this reports the outcome of the read or of
            // closing the open row; with no open row it is true.
            return blnReturn;
        }

    }
}
