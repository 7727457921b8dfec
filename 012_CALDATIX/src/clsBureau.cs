/*
 * Business layer for bureaus. Each method creates a new clsDALBureau, forwards the call and
 * returns its boolean. Insert and update run clsBureauValidate first and go ahead only when it
 * returns true; its messages go into the caller's list. Every write has a plain overload and one
 * that takes the caller's SqlConnection and SqlTransaction, so several writes can share one
 * transaction. SaveRow picks insert or update from lngPKBureau, and caught exceptions are
 * rethrown.
 */
using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using BELNETIX;

namespace CALDATIX
{
    public class clsBureau
    {
        /// <summary>
        /// Fills rdtBureau through the data layer's SelectRow for key vintPK and returns that
        /// call's result.
        /// </summary>
        public bool GetBureauRow(int vintPK, ref dstBureau.tblBureauDataTable rdtBureau)
        {
            bool lblnResult = true;
            clsDALBureau oclsBureau = new clsDALBureau();
            try
            {
                lblnResult = oclsBureau.SelectRow(vintPK, ref rdtBureau);
            }
            catch (SqlException SQLexc)
            {
                lblnResult = false;
                // SQL errors and all other exceptions go back to the caller instead of becoming a
                // false return.
                throw SQLexc;
            }
            catch (Exception exc)
            {
                lblnResult = false;
                throw exc;
            }
            return lblnResult;
        }

        /// <summary>
        /// Has SelectRows fill rdtBureau with the bureau rows, and returns its result.
        /// </summary>
        public bool GetBureauRows(ref dstBureau.tblBureauDataTable rdtBureau)
        {
            bool lblnResult = true;
            clsDALBureau oclsBureau = new clsDALBureau();
            try
            {
                lblnResult = oclsBureau.SelectRows(ref rdtBureau);
            }
            catch (SqlException SQLexc)
            {
                lblnResult = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                lblnResult = false;
                throw exc;
            }
            return lblnResult;
        }

        /// <summary>
        /// Deletes by key with no validation, so a false result has no message to explain it.
        /// </summary>
        public bool DeleteBureauRow(int vintPK)
        {
            bool lblnResult = true;
            clsDALBureau oclsBureau = new clsDALBureau();
            try
            {
                lblnResult = oclsBureau.DeleteRow(vintPK);
            }
            catch (SqlException SQLexc)
            {
                lblnResult = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                lblnResult = false;
                throw exc;
            }
            return lblnResult;
        }

        /// <summary>
        /// With no key or filter, the data layer's DeleteRows alone decides how many rows are
        /// removed.
        /// </summary>
        public bool DeleteBureauRows()
        {
            bool lblnResult = true;
            clsDALBureau oclsBureau = new clsDALBureau();
            try
            {
                lblnResult = oclsBureau.DeleteRows();
            }
            catch (SqlException SQLexc)
            {
                lblnResult = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                lblnResult = false;
                throw exc;
            }
            return lblnResult;
        }

        /// <summary>
        /// Validate-then-insert on the data layer's own connection; the new key comes back through
        /// rintPKRowJustInserted.
        /// </summary>
        public bool InsertRow(dstBureau.tblBureauRow vdrBureau, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool lblnResult = true;
            clsDALBureau oclsBureau = new clsDALBureau();
            clsBureauValidate oclsBureauValidate = new clsBureauValidate();
            try
            {
                // A false result here means ValidateBureau has added its reasons to rlsBLLMessage
                // for the caller to show.
                if (oclsBureauValidate.ValidateBureau(vdrBureau, ref rlsBLLMessage) == true)
                {
                    lblnResult = oclsBureau.InsertRow(vdrBureau, ref rintPKRowJustInserted);
                }
                else
                {
                    // Validation failed, so no row is written and the key parameter keeps its
                    // incoming value.
                    lblnResult = false;
                }
            }
            catch (SqlException SQLexc)
            {
                lblnResult = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                lblnResult = false;
                throw exc;
            }
            return lblnResult;
        }

        /// <summary>
        /// Transactional insert: the connection and transaction pass through by reference, and this
        /// method neither commits nor rolls back.
        /// </summary>
        public bool InsertRow(dstBureau.tblBureauRow vdrBureau, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool lblnResult = true;
            clsDALBureau oclsBureau = new clsDALBureau();
            clsBureauValidate oclsBureauValidate = new clsBureauValidate();
            try
            {
                if (oclsBureauValidate.ValidateBureau(vdrBureau, ref rlsBLLMessage) == true)
                {
                    lblnResult = oclsBureau.InsertRow(vdrBureau, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    // A false return leaves rtrn as it was, so the caller still decides whether to
                    // commit or roll back.
                    lblnResult = false;
                }
            }
            catch (SqlException SQLexc)
            {
                lblnResult = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                lblnResult = false;
                throw exc;
            }
            return lblnResult;
        }

        /// <summary>
        /// Runs ValidateBureau and calls the data layer's UpdateRow only when it passes.
        /// </summary>
        public bool UpdateRow(dstBureau.tblBureauRow vdrBureau, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool lblnResult = true;
            clsDALBureau oclsBureau = new clsDALBureau();
            clsBureauValidate oclsBureauValidate = new clsBureauValidate();
            try
            {
                if (oclsBureauValidate.ValidateBureau(vdrBureau, ref rlsBLLMessage) == true)
                {
                    lblnResult = oclsBureau.UpdateRow(vdrBureau);
                }
                else
                {
                    lblnResult = false;
                }
            }
            catch (SqlException SQLexc)
            {
                lblnResult = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                lblnResult = false;
                throw exc;
            }
            return lblnResult;
        }

        /// <summary>
        /// Transactional form of UpdateRow, passing rcnn and rtrn through to the data layer.
        /// </summary>
        public bool UpdateRow(dstBureau.tblBureauRow vdrBureau, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool lblnResult = true;
            clsDALBureau oclsBureau = new clsDALBureau();
            clsBureauValidate oclsBureauValidate = new clsBureauValidate();
            try
            {
                if (oclsBureauValidate.ValidateBureau(vdrBureau, ref rlsBLLMessage) == true)
                {
                    lblnResult = oclsBureau.UpdateRow(vdrBureau, ref rcnn, ref rtrn);
                }
                else
                {
                    lblnResult = false;
                }
            }
            catch (SqlException SQLexc)
            {
                lblnResult = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                lblnResult = false;
                throw exc;
            }
            return lblnResult;
        }

        /// <summary>
        /// Insert-or-update routed by key. No validator runs here, so rlsBLLMessage is neither read
        /// nor changed, unlike in InsertRow and UpdateRow.
        /// </summary>
        public bool SaveRow(dstBureau.tblBureauRow vdrBureau, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool lblnResult = true;
            clsDALBureau oclsBureau = new clsDALBureau();
            try
            {
                // Key 7 updates the existing row; a key of 0 or below inserts a new one.
                if (vdrBureau.lngPKBureau > 0)
                {
                    lblnResult = oclsBureau.UpdateRow(vdrBureau);
                }
                else
                {
                    // Only the insert branch can set rintPKRowJustInserted.
                    lblnResult = oclsBureau.InsertRow(vdrBureau, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException SQLexc)
            {
                lblnResult = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                lblnResult = false;
                throw exc;
            }
            return lblnResult;
        }

        /// <summary>
        /// Same key test as the SaveRow above, with the caller's connection and transaction handed
        /// to whichever data-layer call is chosen.
        /// </summary>
        public bool SaveRow(dstBureau.tblBureauRow vdrBureau, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool lblnResult = true;
            clsDALBureau oclsBureau = new clsDALBureau();
            try
            {
                if (vdrBureau.lngPKBureau > 0)
                {
                    lblnResult = oclsBureau.UpdateRow(vdrBureau, ref rcnn, ref rtrn);
                }
                else
                {
                    lblnResult = oclsBureau.InsertRow(vdrBureau, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException SQLexc)
            {
                lblnResult = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                lblnResult = false;
                throw exc;
            }
            return lblnResult;
        }
    }
}
