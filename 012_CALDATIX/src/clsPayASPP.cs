/*
 * Business-layer wrapper for Pay ASPP rows. Every public method creates a fresh clsDALPayASPP,
 * forwards its arguments, and returns that call's Boolean result. Reads fill the caller's typed
 * tblPayASPPDataTable through a ref parameter. InsertRow and UpdateRow first pass the row to
 * clsPayASPPValidate.ValidatePayASPP, which can add to the caller's message list, and reach the
 * data layer only when it returns true. Overloads that take a SqlConnection and SqlTransaction
 * pass them on, so the write joins the caller's transaction; this class never commits, rolls back
 * or closes anything, and it keeps no state between calls.
 */
using System;
using System.Collections.Generic;
using BELNETIX;
using System.Data.SqlClient;

namespace CALDATIX
{
    /// <summary>
    /// Run SELECT and DELETE queries on a Pay ASPP record.
    /// </summary>
    public class clsPayASPP
    {
        /// <summary>
        /// Run a SELECT query to get a specific Pay ASPP.
        /// </summary>
        /// <param name="vintPK">The row to return.</param>
        /// <param name="rdtPayASPP">A List of the row returned.</param>
        /// <returns>Returns true if successful, false if an error has occurred</returns>
        public Boolean GetPayASPPRow(int vintPK, ref dstPayASPP.tblPayASPPDataTable rdtPayASPP)
        {
            // A false result can only come from the data layer. Every exception is rethrown to the
            // caller rather than turned into false, so callers must handle both a false return and
            // a throw.
            Boolean blnRtn = true;
            clsDALPayASPP clsDALPayASPP = new clsDALPayASPP();
            try
            {
                // The selected row is written into the table the caller passed by ref. Whether
                // that table is cleared first, and what an unknown key yields, are decided inside
                // clsDALPayASPP.SelectRow.
                blnRtn = clsDALPayASPP.SelectRow(vintPK, ref rdtPayASPP);
            }
            catch (SqlException e)
            {
                blnRtn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }
            return blnRtn;
        }

        /// <summary>
        /// Run a SELECT query to get all Pay ASPP records
        /// </summary>
        /// <param name="rdtPayASPP">A Datatable of the rows returned.</param>
        /// <returns>Returns true if successful, false if an error has occurred</returns>
        public Boolean GetPayASPPRows(ref dstPayASPP.tblPayASPPDataTable rdtPayASPP)
        {
            Boolean blnRtn = true;
            clsDALPayASPP clsDALPayASPP = new clsDALPayASPP();
            try
            {
                // No key or filter is passed, so SelectRows alone decides which rows end up in
                // rdtPayASPP.
                blnRtn = clsDALPayASPP.SelectRows(ref rdtPayASPP);
            }
            catch (SqlException e)
            {
                blnRtn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }
            return blnRtn;
        }

        /// <summary>
        /// Run a DELETE query to delete a specific Pay ASPP
        /// </summary>
        /// <param name="vintPK">The row to be deleted</param>
        /// <returns>Returns true if successful, false if an error has occurred</returns>
        public Boolean DeletePayASPPRow(int vintPK)
        {
            Boolean blnRtn = true;
            clsDALPayASPP clsDALPayASPP = new clsDALPayASPP();
            try
            {
                // vintPK is the primary key of the single row to remove. The Boolean comes
                // straight from DeleteRow.
                blnRtn = clsDALPayASPP.DeleteRow(vintPK);
            }
            catch (SqlException e)
            {
                blnRtn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }
            return blnRtn;
        }

        /// <summary>
        /// Run a DELETE query to delete all Pay ASPP Records
        /// </summary>
        /// <returns>Returns true if successful, false if an error has occurred</returns>
        public Boolean DeletePayASPPRows()
        {
            Boolean blnRtn = true;
            clsDALPayASPP clsDALPayASPP = new clsDALPayASPP();
            try
            {
                // DeleteRows takes no key or filter, so call it only when the whole Pay ASPP set
                // is meant to be removed.
                blnRtn = clsDALPayASPP.DeleteRows();
            }
            catch (SqlException e)
            {
                blnRtn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }
            return blnRtn;
        }

        /// <summary>
        /// Validates, then inserts on the data layer's own connection. On success
        /// rintPKRowJustInserted holds the key the data layer reports. When validation returns
        /// false, the insert is never attempted, false is returned, and rintPKRowJustInserted keeps
        /// the caller's value.
        /// </summary>
        public bool InsertRow(
            dstPayASPP.tblPayASPPRow vdrPayASPP,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnRtn = true;
            clsDALPayASPP clsDALPayASPP = new clsDALPayASPP();
            clsPayASPPValidate clsPayASPPValidate = new clsPayASPPValidate();
            try
            {
                // The message list is passed by ref, so entries added by validation are visible to
                // the caller after this method returns.
                if (clsPayASPPValidate.ValidatePayASPP(vdrPayASPP, ref rlsBLLMessage))
                {
                    blnRtn = clsDALPayASPP.InsertRow(vdrPayASPP, ref rintPKRowJustInserted);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (SqlException e)
            {
                blnRtn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }
            return blnRtn;
        }

        /// <summary>
        /// Same steps as the other InsertRow, but rcnn and rtrn reach the data layer so the insert
        /// runs inside the caller's open transaction. A false result leaves the caller to decide
        /// whether to roll back.
        /// </summary>
        public bool InsertRow(
            dstPayASPP.tblPayASPPRow vdrPayASPP,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {
            Boolean blnRtn = true;
            clsDALPayASPP clsDALPayASPP = new clsDALPayASPP();
            clsPayASPPValidate clsPayASPPValidate = new clsPayASPPValidate();
            try
            {
                if (clsPayASPPValidate.ValidatePayASPP(vdrPayASPP, ref rlsBLLMessage))
                {
                    // The connection and transaction are forwarded unchanged; they must already be
                    // open and begun by the caller.
                    blnRtn = clsDALPayASPP.InsertRow(vdrPayASPP, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (SqlException e)
            {
                blnRtn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }
            return blnRtn;
        }


        /// <summary>
        /// Updates the row identified by its own key after validation passes. No key is returned,
        /// and a validation failure returns false without touching the database.
        /// </summary>
        public bool UpdateRow(dstPayASPP.tblPayASPPRow vdrPayASPP, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnRtn = true;
            clsDALPayASPP clsDALPayASPP = new clsDALPayASPP();
            clsPayASPPValidate clsPayASPPValidate = new clsPayASPPValidate();
            try
            {
                if (clsPayASPPValidate.ValidatePayASPP(vdrPayASPP, ref rlsBLLMessage))
                {
                    blnRtn = clsDALPayASPP.UpdateRow(vdrPayASPP);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (SqlException e)
            {
                blnRtn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }
            return blnRtn;
        }

        /// <summary>
        /// Transactional form of UpdateRow: the update is written through rtrn, so it is kept or
        /// discarded by the caller's Commit or Rollback.
        /// </summary>
        public bool UpdateRow(
            dstPayASPP.tblPayASPPRow vdrPayASPP,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {
            Boolean blnRtn = true;
            clsDALPayASPP clsDALPayASPP = new clsDALPayASPP();
            clsPayASPPValidate clsPayASPPValidate = new clsPayASPPValidate();
            try
            {
                if (clsPayASPPValidate.ValidatePayASPP(vdrPayASPP, ref rlsBLLMessage))
                {
                    blnRtn = clsDALPayASPP.UpdateRow(vdrPayASPP, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch (SqlException e)
            {
                blnRtn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }
            return blnRtn;
        }

        /// <summary>
        /// Routes by key alone and sends the row to the data layer directly, without calling
        /// ValidatePayASPP. For example, lngPKPayASPP 5 updates row 5, while 0 or -3 inserts and
        /// writes the new key into rintPKRowJustInserted.
        /// </summary>
        public bool SaveRow(
            dstPayASPP.tblPayASPPRow vdrPayASPP,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnRtn = true;
            clsDALPayASPP clsDALPayASPP = new clsDALPayASPP();
            try
            {
                // Any positive key counts as an existing row; a row whose key is positive but not
                // in the table still takes the update path.
                if (vdrPayASPP.lngPKPayASPP > 0)
                {
                    blnRtn = clsDALPayASPP.UpdateRow(vdrPayASPP);
                }
                else
                {
                    blnRtn = clsDALPayASPP.InsertRow(vdrPayASPP, ref rintPKRowJustInserted);
                }
 
            }
            catch (SqlException e)
            {
                blnRtn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }
            return blnRtn;
        }

        /// <summary>
        /// Same update-or-insert choice as the other SaveRow. Both branches write through the
        /// caller's rcnn and rtrn, so either outcome belongs to that transaction.
        /// </summary>
        public bool SaveRow(
            dstPayASPP.tblPayASPPRow vdrPayASPP,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {
            Boolean blnRtn = true;
            clsDALPayASPP clsDALPayASPP = new clsDALPayASPP();
            try
            {
                if (vdrPayASPP.lngPKPayASPP > 0)
                {
                    blnRtn = clsDALPayASPP.UpdateRow(vdrPayASPP, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRtn = clsDALPayASPP.InsertRow(vdrPayASPP, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
 
            }
            catch (SqlException e)
            {
                blnRtn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }
            return blnRtn;
        }

        /// <summary>
        /// vintFK is handed to SelectByFKPay, and the matching rows are written into rdtPayASPP.
        /// </summary>
        public Boolean GetRowsByFKPay(int vintFK, ref dstPayASPP.tblPayASPPDataTable rdtPayASPP)
        {
            Boolean blnRtn = true;
            clsDALPayASPP clsDALPayASPP = new clsDALPayASPP();
            try
            {
                blnRtn = clsDALPayASPP.SelectByFKPay(vintFK,  ref rdtPayASPP);
            }
            catch (SqlException e)
            {
                blnRtn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }
            return blnRtn;
        }

        /// <summary>
        /// Removes the rows matched by vintFK through DeleteByFKPay; a key with no matches is
        /// handled by the data layer.
        /// </summary>
        public Boolean DeleteRowsByFKPay(int vintFK)
        {
            Boolean blnRtn = true;
            clsDALPayASPP clsDALPayASPP = new clsDALPayASPP();
            try
            {
                blnRtn = clsDALPayASPP.DeleteByFKPay(vintFK);
            }
            catch (SqlException e)
            {
                blnRtn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }
            return blnRtn;
        }
    }
}
