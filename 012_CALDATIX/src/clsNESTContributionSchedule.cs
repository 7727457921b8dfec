/*
 * Wraps clsDALNESTContributionSchedule for the NEST contribution schedule table, creating a new
 * data-layer object on each call and passing typed tables and rows, owned by the caller, through
 * it. Reads fill the caller's table by primary key, by schedule reference, by one of three foreign
 * keys, or with every row. Inserts and updates go through clsNESTContributionScheduleValidate
 * first and collect its messages in the caller's list. SaveRow picks insert or update from the
 * row's key without that check. Write methods come in pairs; the second of each pair takes the
 * caller's SqlConnection and SqlTransaction so several writes can share one transaction.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using DraleRix;
using BELNETIX;

namespace CALDATIX
{
    /// <summary>
    /// Holds no fields, so one instance can serve many calls, and the order of calls does not
    /// matter to this class.
    /// </summary>
    public class clsNESTContributionSchedule
    {
        /// <summary>
        /// Calls SelectRowsByScheduleReference, a multi-row select, so one reference can leave
        /// several rows in the table. Callers should check Count rather than assume a single match
        /// at Rows[0].
        /// </summary>
        public bool GetNESTContributionScheduleRowByScheduleReference(string vstrScheduleReference, ref dstNESTContributionSchedule.tblNESTContributionScheduleDataTable rdtNESTContributionSchedule)
        {
            // The starting true is never returned as such: every path either assigns the data
            // layer's result or rethrows.
            bool rblnReturn = true;
            clsDALNESTContributionSchedule rclsDALNESTContributionSchedule = new clsDALNESTContributionSchedule();
            try
            {
                rblnReturn = rclsDALNESTContributionSchedule.SelectRowsByScheduleReference(vstrScheduleReference, ref rdtNESTContributionSchedule);
            }
            catch (SqlException SQLex)
            {
                // Both handlers rethrow, so a database error reaches the caller as an exception
                // and never as a false return.
                rblnReturn = false;
                throw SQLex;
            }
            catch (Exception Ex)
            {
                rblnReturn = false;
                throw Ex;
            }
            return rblnReturn;
        }

        /// <summary>
        /// Loads the single schedule row whose primary key is vintPK into the caller's table. The
        /// returned flag is passed straight through from SelectRow.
        /// </summary>
        public bool GetNESTContributionScheduleRow(int vintPK,
                                              ref dstNESTContributionSchedule.tblNESTContributionScheduleDataTable rdtNESTContributionSchedule)
        {

            bool rblnReturn = true;
            clsDALNESTContributionSchedule rclsDALNESTContributionSchedule = new clsDALNESTContributionSchedule();
            try
            {
                rblnReturn = rclsDALNESTContributionSchedule.SelectRow(vintPK,
                                                                  ref rdtNESTContributionSchedule);
            }
            catch (SqlException SQLex)
            {
                rblnReturn = false;
                throw SQLex;
            }
            catch (Exception Ex)
            {
                rblnReturn = false;
                throw Ex;
            }
            return rblnReturn;
        }
        /// <summary>
        /// Fills the caller's table with every schedule row. Nothing here limits or pages the
        /// result, so its size depends only on the data layer and the table's contents.
        /// </summary>
        public bool GetNESTContributionScheduleRows(ref dstNESTContributionSchedule.tblNESTContributionScheduleDataTable rdtNESTContributionSchedule)
        {

            bool rblnReturn = true;
            clsDALNESTContributionSchedule rclsDALNESTContributionSchedule = new clsDALNESTContributionSchedule();
            try
            {
                rblnReturn = rclsDALNESTContributionSchedule.SelectRows(ref rdtNESTContributionSchedule);
            }
            catch (SqlException SQLex)
            {
                rblnReturn = false;
                throw SQLex;
            }
            catch (Exception Ex)
            {
                rblnReturn = false;
                throw Ex;
            }
            return rblnReturn;
        }
        /// <summary>
        /// Removes one schedule row by primary key. There is no validation and no existence check,
        /// so the outcome is whatever DeleteRow reports.
        /// </summary>
        public bool DeleteNESTContributionScheduleRow(int vintPK)
        {

            bool rblnReturn = true;
            clsDALNESTContributionSchedule rclsDALNESTContributionSchedule = new clsDALNESTContributionSchedule();
            try
            {
                rblnReturn = rclsDALNESTContributionSchedule.DeleteRow(vintPK);
            }
            catch (SqlException SQLex)
            {
                rblnReturn = false;
                throw SQLex;
            }
            catch (Exception Ex)
            {
                rblnReturn = false;
                throw Ex;
            }
            return rblnReturn;
        }
        /// <summary>
        /// Forwards to DeleteRows with no key or filter of any kind, so the scope of the delete is
        /// set entirely in the data layer.
        /// </summary>
        public bool DeleteNESTContributionScheduleRows()
        {
            bool rblnReturn = true;
            clsDALNESTContributionSchedule rclsDALNESTContributionSchedule = new clsDALNESTContributionSchedule();
            try
            {
                rblnReturn = rclsDALNESTContributionSchedule.DeleteRows();
            }
            catch (SqlException SQLex)
            {
                rblnReturn = false;
                throw SQLex;
            }
            catch (Exception Ex)
            {
                rblnReturn = false;
                throw Ex;
            }
            return rblnReturn;
        }
        /// <summary>
        /// Validates the row before inserting. A failed validation returns false without touching
        /// the database, leaving rintPKRowJustInserted at the caller's value, with the reasons left
        /// in rlsBLLMessage.
        /// </summary>
        public bool InsertRow(dstNESTContributionSchedule.tblNESTContributionScheduleRow vdrNESTContributionSchedule, ref int rintPKRowJustInserted,
                                     ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool rblnReturn = true;
            clsDALNESTContributionSchedule rclsDALNESTContributionSchedule = new clsDALNESTContributionSchedule();
            clsNESTContributionScheduleValidate rclsNESTContributionScheduleValidate = new clsNESTContributionScheduleValidate();
            try
            {
                // rlsBLLMessage is passed by ref, so the validator may add to the caller's list or
                // replace it. Callers should read messages from the variable after the call.
                if (rclsNESTContributionScheduleValidate.ValidateNESTContributionSchedule(vdrNESTContributionSchedule, ref rlsBLLMessage))
                {
                    rblnReturn = rclsDALNESTContributionSchedule.InsertRow(vdrNESTContributionSchedule, ref rintPKRowJustInserted);
                }
                else
                {
                    rblnReturn = false;
                }
            }
            catch (SqlException SQLex)
            {
                rblnReturn = false;
                throw SQLex;
            }
            catch (Exception Ex)
            {
                rblnReturn = false;
                throw Ex;
            }
            return rblnReturn;
        }
        /// <summary>
        /// Uses the same validate-then-insert path as the first InsertRow, but inside the caller's
        /// connection and transaction. A false return leaves the transaction open for the caller to
        /// commit or roll back.
        /// </summary>
        public bool InsertRow(dstNESTContributionSchedule.tblNESTContributionScheduleRow vdrNESTContributionSchedule, ref int rintPKRowJustInserted,
                                      ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool rblnReturn = true;
            clsDALNESTContributionSchedule rclsDALNESTContributionSchedule = new clsDALNESTContributionSchedule();
            clsNESTContributionScheduleValidate rclsNESTContributionScheduleValidate = new clsNESTContributionScheduleValidate();
            try
            {
                if (rclsNESTContributionScheduleValidate.ValidateNESTContributionSchedule(vdrNESTContributionSchedule, ref rlsBLLMessage))
                {
                    rblnReturn = rclsDALNESTContributionSchedule.InsertRow(vdrNESTContributionSchedule, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    rblnReturn = false;
                }
            }
            catch (SqlException SQLex)
            {
                rblnReturn = false;
                throw SQLex;
            }
            catch (Exception Ex)
            {
                rblnReturn = false;
                throw Ex;
            }
            return rblnReturn;
        }
        /// <summary>
        /// Validates and then updates the schedule row. The target row is identified by the key
        /// already held in the row object, not by a separate argument.
        /// </summary>
        public bool UpdateRow(dstNESTContributionSchedule.tblNESTContributionScheduleRow vdrNESTContributionSchedule, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool rblnReturn = true;
            clsDALNESTContributionSchedule rclsDALNESTContributionSchedule = new clsDALNESTContributionSchedule();
            clsNESTContributionScheduleValidate rclsNESTContributionScheduleValidate = new clsNESTContributionScheduleValidate();
            try
            {
                if (rclsNESTContributionScheduleValidate.ValidateNESTContributionSchedule(vdrNESTContributionSchedule, ref rlsBLLMessage))
                {
                    rblnReturn = rclsDALNESTContributionSchedule.UpdateRow(vdrNESTContributionSchedule);
                }
                else
                {
                    rblnReturn = false;
                }
            }
            catch (SqlException SQLex)
            {
                rblnReturn = false;
                throw SQLex;
            }
            catch (Exception Ex)
            {
                rblnReturn = false;
                throw Ex;
            }
            return rblnReturn;
        }
        /// <summary>
        /// Transaction-bound update: validation failure returns false before rcnn or rtrn are used,
        /// and success runs the update within the caller's transaction.
        /// </summary>
        public bool UpdateRow(dstNESTContributionSchedule.tblNESTContributionScheduleRow vdrNESTContributionSchedule, ref List<clsBLLMessage> rlsBLLMessage,
                                      ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool rblnReturn = true;
            clsDALNESTContributionSchedule rclsDALNESTContributionSchedule = new clsDALNESTContributionSchedule();
            clsNESTContributionScheduleValidate rclsNESTContributionScheduleValidate = new clsNESTContributionScheduleValidate();
            try
            {
                if (rclsNESTContributionScheduleValidate.ValidateNESTContributionSchedule(vdrNESTContributionSchedule, ref rlsBLLMessage))
                {
                    rblnReturn = rclsDALNESTContributionSchedule.UpdateRow(vdrNESTContributionSchedule, ref rcnn, ref rtrn);
                }
                else
                {
                    rblnReturn = false;
                }
            }
            catch (SqlException SQLex)
            {
                rblnReturn = false;
                throw SQLex;
            }
            catch (Exception Ex)
            {
                rblnReturn = false;
                throw Ex;
            }
            return rblnReturn;
        }
        /// <summary>
        /// Routes on lngPKNESTContributionSchedule. A key of 7 sends the row to UpdateRow; a key of
        /// 0 or any negative value sends it to InsertRow, which can return the new key through
        /// rintPKRowJustInserted. No validation runs on either branch, and rlsBLLMessage is never
        /// touched.
        /// </summary>
        public bool SaveRow(dstNESTContributionSchedule.tblNESTContributionScheduleRow vdrNESTContributionSchedule, ref int rintPKRowJustInserted,
                                     ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool rblnReturn = true;
            clsDALNESTContributionSchedule rclsDALNESTContributionSchedule = new clsDALNESTContributionSchedule();
            try
            {
                // Only a strictly positive key counts as an existing row. Zero and negatives are
                // both treated as new.
                if (vdrNESTContributionSchedule.lngPKNESTContributionSchedule > 0)
                {
                    rblnReturn = rclsDALNESTContributionSchedule.UpdateRow(vdrNESTContributionSchedule);
                }
                else
                {
                    rblnReturn = rclsDALNESTContributionSchedule.InsertRow(vdrNESTContributionSchedule, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException SQLex)
            {
                rblnReturn = false;
                throw SQLex;
            }
            catch (Exception Ex)
            {
                rblnReturn = false;
                throw Ex;
            }
            return rblnReturn;
        }
        /// <summary>
        /// Same key test as the first SaveRow, with both branches using the caller's connection and
        /// transaction. On the update branch rintPKRowJustInserted keeps the value the caller
        /// passed.
        /// </summary>
        public bool SaveRow(dstNESTContributionSchedule.tblNESTContributionScheduleRow vdrNESTContributionSchedule, ref int rintPKRowJustInserted,
                                      ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool rblnReturn = true;
            clsDALNESTContributionSchedule rclsDALNESTContributionSchedule = new clsDALNESTContributionSchedule();
            try
            {
                if (vdrNESTContributionSchedule.lngPKNESTContributionSchedule > 0)
                {
                    rblnReturn = rclsDALNESTContributionSchedule.UpdateRow(vdrNESTContributionSchedule, ref rcnn, ref rtrn);
                }
                else
                {
                    rblnReturn = rclsDALNESTContributionSchedule.InsertRow(vdrNESTContributionSchedule, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException SQLex)
            {
                rblnReturn = false;
                throw SQLex;
            }
            catch (Exception Ex)
            {
                rblnReturn = false;
                throw Ex;
            }
            return rblnReturn;
        }
        /// <summary>
        /// Fills the caller's table with the schedule rows linked to the company key vintFK.
        /// Whether no matches yields true or false is decided by SelectByFKCompany.
        /// </summary>
        public bool GetRowsByFKCompany(int vintFK, ref dstNESTContributionSchedule.tblNESTContributionScheduleDataTable rdtNESTContributionSchedule)
        {
            bool rblnReturn = true;
            clsDALNESTContributionSchedule rclsDALNESTContributionSchedule = new clsDALNESTContributionSchedule();
            try
            {
                rblnReturn = rclsDALNESTContributionSchedule.SelectByFKCompany(vintFK, ref rdtNESTContributionSchedule);
            }
            catch (SqlException SQLex)
            {
                rblnReturn = false;
                throw SQLex;
            }
            catch (Exception Ex)
            {
                rblnReturn = false;
                throw Ex;
            }
            return rblnReturn;
        }
        /// <summary>
        /// Loads the schedule rows for beneficiary key vintFK into the caller's table, in the same
        /// way as GetRowsByFKCompany but through SelectByFKBeneficiary.
        /// </summary>
        public bool GetRowsByFKBeneficiary(int vintFK, ref dstNESTContributionSchedule.tblNESTContributionScheduleDataTable rdtNESTContributionSchedule)
        {
            bool rblnReturn = true;
            clsDALNESTContributionSchedule rclsDALNESTContributionSchedule = new clsDALNESTContributionSchedule();
            try
            {
                rblnReturn = rclsDALNESTContributionSchedule.SelectByFKBeneficiary(vintFK, ref rdtNESTContributionSchedule);
            }
            catch (SqlException SQLex)
            {
                rblnReturn = false;
                throw SQLex;
            }
            catch (Exception Ex)
            {
                rblnReturn = false;
                throw Ex;
            }
            return rblnReturn;
        }
        /// <summary>
        /// Loads the schedule rows for payment source key vintFK. This is the third foreign-key
        /// reader, and like the other two it returns the data layer's flag unchanged.
        /// </summary>
        public bool GetRowsByFKPaymentSource(int vintFK, ref dstNESTContributionSchedule.tblNESTContributionScheduleDataTable rdtNESTContributionSchedule)
        {
            bool rblnReturn = true;
            clsDALNESTContributionSchedule rclsDALNESTContributionSchedule = new clsDALNESTContributionSchedule();
            try
            {
                rblnReturn = rclsDALNESTContributionSchedule.SelectByFKPaymentSource(vintFK, ref rdtNESTContributionSchedule);
            }
            catch (SqlException SQLex)
            {
                rblnReturn = false;
                throw SQLex;
            }
            catch (Exception Ex)
            {
                rblnReturn = false;
                throw Ex;
            }
            return rblnReturn;
        }
    }
}
