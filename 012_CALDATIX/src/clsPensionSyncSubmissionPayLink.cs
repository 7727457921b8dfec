/*
 * Business-layer wrapper for the PensionSyncSubmissionPayLink table. Each method creates a new
 * clsDALPensionSyncSubmissionPayLink, forwards its arguments and returns the DAL's bool, keeping
 * no state between calls. InsertRow and UpdateRow first pass the row to
 * clsPensionSyncSubmissionPayLinkValidate and reach the DAL only if it returns true, with messages
 * gathered in rlsBLLError. SaveRow chooses update or insert from the row's primary key, and two
 * further reads fetch rows by foreign key. Overloads with a SqlConnection and SqlTransaction hand
 * both to the DAL, so callers can group several writes on one connection and transaction.
 */
using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using BELNETIX;

namespace CALDATIX
{
    /// <summary>
    /// This is the BLL class for the table tblPensionSyncSubmissionPayLink
    /// </summary>
    public class clsPensionSyncSubmissionPayLink
    {

        /// <summary>
        /// Loads the row with primary key vintPK into the caller's typed table. The table is a ref
        /// argument, so the DAL may fill it in place or hand back a new instance.
        /// </summary>
        public bool GetPensionSyncSubmissionPayLinkRow(int vintPK, ref dstPensionSyncSubmissionPayLink.tblPensionSyncSubmissionPayLinkDataTable rdtPensionSyncSubmissionPayLink)
        {
            bool blnRtn = true;
            clsDALPensionSyncSubmissionPayLink objDALPensionSyncSubmissionPayLink = new clsDALPensionSyncSubmissionPayLink();
            try
            {
                blnRtn = objDALPensionSyncSubmissionPayLink.SelectRow(vintPK, ref rdtPensionSyncSubmissionPayLink);
            }
            catch (SqlException sqlex)
            {
                // Errors surface as rethrown exceptions, so callers must catch them; a false
                // return reflects only what the DAL itself reported.
                blnRtn = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Reads all rows through SelectRows into the caller's table; no filter is passed.
        /// </summary>
        public bool GetPensionSyncSubmissionPayLinkRows(ref dstPensionSyncSubmissionPayLink.tblPensionSyncSubmissionPayLinkDataTable rdtPensionSyncSubmissionPayLink)
        {
            bool blnRtn = true;
            clsDALPensionSyncSubmissionPayLink objDALPensionSyncSubmissionPayLink = new clsDALPensionSyncSubmissionPayLink();
            try
            {
                blnRtn = objDALPensionSyncSubmissionPayLink.SelectRows(ref rdtPensionSyncSubmissionPayLink);
            }
            catch (SqlException sqlex)
            {
                blnRtn = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Removes the row keyed by vintPK and returns the DAL's outcome.
        /// </summary>
        public bool DeletePensionSyncSubmissionPayLinkRow(int vintPK)
        {
            bool blnRtn = true;
            clsDALPensionSyncSubmissionPayLink objDALPensionSyncSubmissionPayLink = new clsDALPensionSyncSubmissionPayLink();
            try
            {
                blnRtn = objDALPensionSyncSubmissionPayLink.DeleteRow(vintPK);
            }
            catch (SqlException sqlex)
            {
                blnRtn = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// DeleteRows gets no key or filter from here, so the data layer alone decides how many
        /// rows go.
        /// </summary>
        public bool DeletePensionSyncSubmissionPayLinkRows()
        {
            bool blnRtn = true;
            clsDALPensionSyncSubmissionPayLink objDALPensionSyncSubmissionPayLink = new clsDALPensionSyncSubmissionPayLink();
            try
            {
                blnRtn = objDALPensionSyncSubmissionPayLink.DeleteRows();
            }
            catch (SqlException sqlex)
            {
                blnRtn = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Validate-then-insert. A false from ValidatePensionSyncSubmissionPayLink returns false
        /// without touching the database. rlsBLLError keeps whatever messages the validator added,
        /// since the list is shared by reference.
        /// </summary>
        public bool InsertRow(dstPensionSyncSubmissionPayLink.tblPensionSyncSubmissionPayLinkRow vdrPensionSyncSubmissionPayLink, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLError)
        {
            bool blnRtn = true;
            clsDALPensionSyncSubmissionPayLink objDALPensionSyncSubmissionPayLink = new clsDALPensionSyncSubmissionPayLink();
            // A fresh validator and DAL object are built on every call; nothing is cached on the
            // class.
            clsPensionSyncSubmissionPayLinkValidate objPensionSyncSubmissionPayLinkValidate = new clsPensionSyncSubmissionPayLinkValidate();
            try
            {
                // If the validator rejects the row, rintPKRowJustInserted never reaches the DAL,
                // so it keeps the value the caller supplied.
                if (objPensionSyncSubmissionPayLinkValidate.ValidatePensionSyncSubmissionPayLink(vdrPensionSyncSubmissionPayLink, ref rlsBLLError))
                {
                    blnRtn = objDALPensionSyncSubmissionPayLink.InsertRow(vdrPensionSyncSubmissionPayLink, ref rintPKRowJustInserted);
                }
                else
                { blnRtn = false; }
            }
            catch (SqlException sqlex)
            {
                blnRtn = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Transactional insert: rcnn and rtrn are passed to the DAL with the row. Opening,
        /// committing, rolling back and closing stay with the caller, and a rejected row means no
        /// DAL call is made on that transaction.
        /// </summary>
        public bool InsertRow(dstPensionSyncSubmissionPayLink.tblPensionSyncSubmissionPayLinkRow vdrPensionSyncSubmissionPayLink, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLError, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRtn = true;
            clsDALPensionSyncSubmissionPayLink objDALPensionSyncSubmissionPayLink = new clsDALPensionSyncSubmissionPayLink();
            clsPensionSyncSubmissionPayLinkValidate objPensionSyncSubmissionPayLinkValidate = new clsPensionSyncSubmissionPayLinkValidate();
            try
            {
                if (objPensionSyncSubmissionPayLinkValidate.ValidatePensionSyncSubmissionPayLink(vdrPensionSyncSubmissionPayLink, ref rlsBLLError))
                {
                    blnRtn = objDALPensionSyncSubmissionPayLink.InsertRow(vdrPensionSyncSubmissionPayLink, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                { blnRtn = false; }
            }
            catch (SqlException sqlex)
            {
                blnRtn = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Validates, then updates the row identified by the key stored in the row itself;
        /// rejection skips the DAL and returns false.
        /// </summary>
        public bool UpdateRow(dstPensionSyncSubmissionPayLink.tblPensionSyncSubmissionPayLinkRow vdrPensionSyncSubmissionPayLink, ref List<clsBLLMessage> rlsBLLError)
        {
            bool blnRtn = true;
            clsDALPensionSyncSubmissionPayLink objDALPensionSyncSubmissionPayLink = new clsDALPensionSyncSubmissionPayLink();
            clsPensionSyncSubmissionPayLinkValidate objPensionSyncSubmissionPayLinkValidate = new clsPensionSyncSubmissionPayLinkValidate();
            try
            {
                if (objPensionSyncSubmissionPayLinkValidate.ValidatePensionSyncSubmissionPayLink(vdrPensionSyncSubmissionPayLink, ref rlsBLLError))
                {
                    blnRtn = objDALPensionSyncSubmissionPayLink.UpdateRow(vdrPensionSyncSubmissionPayLink);
                }
                else
                { blnRtn = false; }
            }
            catch (SqlException sqlex)
            {
                blnRtn = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Same update, with the caller's connection and transaction handed to the DAL.
        /// </summary>
        public bool UpdateRow(dstPensionSyncSubmissionPayLink.tblPensionSyncSubmissionPayLinkRow vdrPensionSyncSubmissionPayLink, ref List<clsBLLMessage> rlsBLLError, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRtn = true;
            clsDALPensionSyncSubmissionPayLink objDALPensionSyncSubmissionPayLink = new clsDALPensionSyncSubmissionPayLink();
            clsPensionSyncSubmissionPayLinkValidate objPensionSyncSubmissionPayLinkValidate = new clsPensionSyncSubmissionPayLinkValidate();
            try
            {
                if (objPensionSyncSubmissionPayLinkValidate.ValidatePensionSyncSubmissionPayLink(vdrPensionSyncSubmissionPayLink, ref rlsBLLError))
                {
                    blnRtn = objDALPensionSyncSubmissionPayLink.UpdateRow(vdrPensionSyncSubmissionPayLink, ref rcnn, ref rtrn);
                }
                else
                { blnRtn = false; }
            }
            catch (SqlException sqlex)
            {
                blnRtn = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Insert-or-update chosen by key, calling the DAL directly.
        /// ValidatePensionSyncSubmissionPayLink is not called, and rlsBLLError is neither read nor
        /// changed.
        /// </summary>
        public bool SaveRow(dstPensionSyncSubmissionPayLink.tblPensionSyncSubmissionPayLinkRow vdrPensionSyncSubmissionPayLink, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLError)
        {
            bool blnRtn = true;
            clsDALPensionSyncSubmissionPayLink objDALPensionSyncSubmissionPayLink = new clsDALPensionSyncSubmissionPayLink();
            try
            {
                // Key 5 goes to UpdateRow, while key 0 or below goes to InsertRow, which receives
                // rintPKRowJustInserted by reference. Only the insert branch passes that variable
                // on, so after an update it still holds what the caller passed in.
                if (vdrPensionSyncSubmissionPayLink.lngPKPensionSyncSubmissionPayLink > 0)
                { blnRtn = objDALPensionSyncSubmissionPayLink.UpdateRow(vdrPensionSyncSubmissionPayLink); }
                else
                { blnRtn = objDALPensionSyncSubmissionPayLink.InsertRow(vdrPensionSyncSubmissionPayLink, ref rintPKRowJustInserted); }
            }
            catch (SqlException sqlex)
            {
                blnRtn = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Transactional SaveRow; both branches receive rcnn and rtrn, so a save can sit alongside
        /// the caller's other writes on the same transaction.
        /// </summary>
        public bool SaveRow(dstPensionSyncSubmissionPayLink.tblPensionSyncSubmissionPayLinkRow vdrPensionSyncSubmissionPayLink, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLError, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRtn = true;
            clsDALPensionSyncSubmissionPayLink objDALPensionSyncSubmissionPayLink = new clsDALPensionSyncSubmissionPayLink();
            try
            {
                // The key is read from the row itself, so a caller wanting an insert must leave
                // lngPKPensionSyncSubmissionPayLink at zero or below.
                if (vdrPensionSyncSubmissionPayLink.lngPKPensionSyncSubmissionPayLink > 0)
                { blnRtn = objDALPensionSyncSubmissionPayLink.UpdateRow(vdrPensionSyncSubmissionPayLink, ref rcnn, ref rtrn); }
                else
                { blnRtn = objDALPensionSyncSubmissionPayLink.InsertRow(vdrPensionSyncSubmissionPayLink, ref rintPKRowJustInserted, ref rcnn, ref rtrn); }
            }
            catch (SqlException sqlex)
            {
                blnRtn = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Fills the caller's table with the link rows whose pay foreign key equals vintFK, through
        /// the DAL's SelectByFKPay.
        /// </summary>
        public bool GetRowsByFKPay(int vintFK, ref dstPensionSyncSubmissionPayLink.tblPensionSyncSubmissionPayLinkDataTable rdtPensionSyncSubmissionPayLink)
        {
            bool blnRtn = true;
            clsDALPensionSyncSubmissionPayLink objDALPensionSyncSubmissionPayLink = new clsDALPensionSyncSubmissionPayLink();
            try
            {
                blnRtn = objDALPensionSyncSubmissionPayLink.SelectByFKPay(vintFK, ref rdtPensionSyncSubmissionPayLink);
            }
            catch (SqlException sqlex)
            {
                blnRtn = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }

        /// <summary>
        /// Same kind of lookup, keyed on the pension sync transaction foreign key, through
        /// SelectByFKPensionSyncTransaction.
        /// </summary>
        public bool GetRowsByFKPensionSyncTransaction(int vintFK, ref dstPensionSyncSubmissionPayLink.tblPensionSyncSubmissionPayLinkDataTable rdtPensionSyncSubmissionPayLink)
        {
            bool blnRtn = true;
            clsDALPensionSyncSubmissionPayLink objDALPensionSyncSubmissionPayLink = new clsDALPensionSyncSubmissionPayLink();
            try
            {
                blnRtn = objDALPensionSyncSubmissionPayLink.SelectByFKPensionSyncTransaction(vintFK, ref rdtPensionSyncSubmissionPayLink);
            }
            catch (SqlException sqlex)
            {
                blnRtn = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnRtn = false;
                throw ex;
            }
            return blnRtn;
        }
    }
}
