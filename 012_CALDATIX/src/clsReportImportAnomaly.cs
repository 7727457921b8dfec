/*
 * Business-layer wrapper for Report Import Anomaly rows. Each public method builds a new
 * clsDALReportImportAnomaly, forwards its arguments, and returns that call's Boolean result. Reads
 * write into a typed tblReportImportAnomalyDataTable that the caller passes by ref. InsertRow and
 * UpdateRow call clsReportImportAnomalyValidate.ValidateReportImportAnomaly first and touch the
 * database only when it returns true. SaveRow chooses update or insert from the row's key.
 * Overloads with a SqlConnection and SqlTransaction thread the caller's transaction through to the
 * data layer, leaving commit, rollback and closing to the caller. No state is kept between calls.
 */
using System;
using System.Collections.Generic;
using BELNETIX;
using System.Data.SqlClient;

namespace CALDATIX
{
    /// <summary>
    /// Run SELECT and DELETE queries on a Report Import Anomaly record.
    /// </summary>
    public class clsReportImportAnomaly
    {
        /// <summary>
        /// Run a SELECT query to get a specific Report Import Anomaly.
        /// </summary>
        /// <param name="vintPK">The row to return.</param>
        /// <param name="rdtReportImportAnomaly">A List of the row returned.</param>
        /// <returns>Returns true if successful, false if an error has occurred</returns>
        public Boolean GetReportImportAnomalyRow(int vintPK, ref dstReportImportAnomaly.tblReportImportAnomalyDataTable rdtReportImportAnomaly)
        {
            // False comes only from the data layer's own result. SqlException and every other
            // exception are rethrown rather than converted to false, so callers need to handle
            // both outcomes.
            Boolean blnRtn = true;
            clsDALReportImportAnomaly clsDALReportImportAnomaly = new clsDALReportImportAnomaly();
            try
            {
                // The matching row is placed into the table passed by ref. Whether existing rows
                // are cleared first is up to SelectRow.
                blnRtn = clsDALReportImportAnomaly.SelectRow(vintPK, ref rdtReportImportAnomaly);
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
        /// Run a SELECT query to get all Report Import Anomaly records
        /// </summary>
        /// <param name="rdtReportImportAnomaly">A Datatable of the rows returned.</param>
        /// <returns>Returns true if successful, false if an error has occurred</returns>
        public Boolean GetReportImportAnomalyRows(ref dstReportImportAnomaly.tblReportImportAnomalyDataTable rdtReportImportAnomaly)
        {
            Boolean blnRtn = true;
            clsDALReportImportAnomaly clsDALReportImportAnomaly = new clsDALReportImportAnomaly();
            try
            {
                // No key or filter is passed, so SelectRows decides which anomaly rows reach the
                // caller's table.
                blnRtn = clsDALReportImportAnomaly.SelectRows(ref rdtReportImportAnomaly);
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
        /// Run a DELETE query to delete a specific Report Import Anomaly
        /// </summary>
        /// <param name="vintPK">The row to be deleted</param>
        /// <returns>Returns true if successful, false if an error has occurred</returns>
        public Boolean DeleteReportImportAnomalyRow(int vintPK)
        {
            Boolean blnRtn = true;
            clsDALReportImportAnomaly clsDALReportImportAnomaly = new clsDALReportImportAnomaly();
            try
            {
                // vintPK identifies the one row to remove; the Boolean is DeleteRow's own answer.
                blnRtn = clsDALReportImportAnomaly.DeleteRow(vintPK);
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
        /// Run a DELETE query to delete all Report Import Anomaly Records
        /// </summary>
        /// <returns>Returns true if successful, false if an error has occurred</returns>
        public Boolean DeleteReportImportAnomalyRows()
        {
            Boolean blnRtn = true;
            clsDALReportImportAnomaly clsDALReportImportAnomaly = new clsDALReportImportAnomaly();
            try
            {
                // DeleteRows takes no key or filter, so this is the call for clearing the whole
                // anomaly set, not for removing a single row.
                blnRtn = clsDALReportImportAnomaly.DeleteRows();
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
        /// rintPKRowJustInserted receives the key reported for the new row. If validation returns
        /// false, no insert is attempted and rintPKRowJustInserted keeps whatever the caller put
        /// there.
        /// </summary>
        public bool InsertRow(
            dstReportImportAnomaly.tblReportImportAnomalyRow vdrReportImportAnomaly,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnRtn = true;
            clsDALReportImportAnomaly clsDALReportImportAnomaly = new clsDALReportImportAnomaly();
            clsReportImportAnomalyValidate clsReportImportAnomalyValidate = new clsReportImportAnomalyValidate();
            try
            {
                // rlsBLLMessage is passed by ref, so messages added during validation remain in
                // the caller's list after this method returns.
                if (clsReportImportAnomalyValidate.ValidateReportImportAnomaly(vdrReportImportAnomaly, ref rlsBLLMessage))
                {
                    blnRtn = clsDALReportImportAnomaly.InsertRow(vdrReportImportAnomaly, ref rintPKRowJustInserted);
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
        /// Transactional form of InsertRow. rcnn must be open and rtrn begun on it, and the new row
        /// is only kept if the caller later commits rtrn.
        /// </summary>
        public bool InsertRow(
            dstReportImportAnomaly.tblReportImportAnomalyRow vdrReportImportAnomaly,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {
            Boolean blnRtn = true;
            clsDALReportImportAnomaly clsDALReportImportAnomaly = new clsDALReportImportAnomaly();
            clsReportImportAnomalyValidate clsReportImportAnomalyValidate = new clsReportImportAnomalyValidate();
            try
            {
                if (clsReportImportAnomalyValidate.ValidateReportImportAnomaly(vdrReportImportAnomaly, ref rlsBLLMessage))
                {
                    // The connection and transaction pass through unchanged, so several inserts
                    // can share one transaction and be rolled back together.
                    blnRtn = clsDALReportImportAnomaly.InsertRow(vdrReportImportAnomaly, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
        /// Updates the row identified by its own key once validation passes. Validation failure
        /// returns false with nothing written.
        /// </summary>
        public bool UpdateRow(dstReportImportAnomaly.tblReportImportAnomalyRow vdrReportImportAnomaly, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnRtn = true;
            clsDALReportImportAnomaly clsDALReportImportAnomaly = new clsDALReportImportAnomaly();
            clsReportImportAnomalyValidate clsReportImportAnomalyValidate = new clsReportImportAnomalyValidate();
            try
            {
                if (clsReportImportAnomalyValidate.ValidateReportImportAnomaly(vdrReportImportAnomaly, ref rlsBLLMessage))
                {
                    blnRtn = clsDALReportImportAnomaly.UpdateRow(vdrReportImportAnomaly);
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
        /// Same validation gate as the other UpdateRow, with the update written through the
        /// caller's rtrn.
        /// </summary>
        public bool UpdateRow(
            dstReportImportAnomaly.tblReportImportAnomalyRow vdrReportImportAnomaly,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {
            Boolean blnRtn = true;
            clsDALReportImportAnomaly clsDALReportImportAnomaly = new clsDALReportImportAnomaly();
            clsReportImportAnomalyValidate clsReportImportAnomalyValidate = new clsReportImportAnomalyValidate();
            try
            {
                if (clsReportImportAnomalyValidate.ValidateReportImportAnomaly(vdrReportImportAnomaly, ref rlsBLLMessage))
                {
                    // A false result here does not roll anything back; the caller owns rtrn and
                    // decides what to do with it.
                    blnRtn = clsDALReportImportAnomaly.UpdateRow(vdrReportImportAnomaly, ref rcnn, ref rtrn);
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
        /// Sends the row to the data layer directly, without calling ValidateReportImportAnomaly.
        /// lngPKReportImportAnomaly of 12 updates row 12; 0 or -1 inserts, and the new key is
        /// written into rintPKRowJustInserted.
        /// </summary>
        public bool SaveRow(
            dstReportImportAnomaly.tblReportImportAnomalyRow vdrReportImportAnomaly,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnRtn = true;
            clsDALReportImportAnomaly clsDALReportImportAnomaly = new clsDALReportImportAnomaly();
            try
            {
                // Any positive key is treated as an existing row; a positive key that has no
                // stored row still goes to UpdateRow.
                if (vdrReportImportAnomaly.lngPKReportImportAnomaly > 0)
                {
                    blnRtn = clsDALReportImportAnomaly.UpdateRow(vdrReportImportAnomaly);
                }
                else
                {
                    // Only this branch sets rintPKRowJustInserted; after an update the caller's
                    // value is left as it was.
                    blnRtn = clsDALReportImportAnomaly.InsertRow(vdrReportImportAnomaly, ref rintPKRowJustInserted);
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
        /// Same update-or-insert choice as the other SaveRow, with both branches writing through
        /// rcnn and rtrn so the outcome belongs to the caller's transaction.
        /// </summary>
        public bool SaveRow(
            dstReportImportAnomaly.tblReportImportAnomalyRow vdrReportImportAnomaly,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {
            Boolean blnRtn = true;
            clsDALReportImportAnomaly clsDALReportImportAnomaly = new clsDALReportImportAnomaly();
            try
            {
                if (vdrReportImportAnomaly.lngPKReportImportAnomaly > 0)
                {
                    blnRtn = clsDALReportImportAnomaly.UpdateRow(vdrReportImportAnomaly, ref rcnn, ref rtrn);
                }
                else
                {
                    // The insert branch both writes through the caller's transaction and returns
                    // the new key by ref, so the key exists even before the caller commits.
                    blnRtn = clsDALReportImportAnomaly.InsertRow(vdrReportImportAnomaly, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
        /// vintFK is handed to SelectByFKUser, and the matching rows are written into
        /// rdtReportImportAnomaly.
        /// </summary>
        public Boolean GetRowsByFKUser(int vintFK, ref dstReportImportAnomaly.tblReportImportAnomalyDataTable rdtReportImportAnomaly)
        {
            Boolean blnRtn = true;
            clsDALReportImportAnomaly clsDALReportImportAnomaly = new clsDALReportImportAnomaly();
            try
            {
                blnRtn = clsDALReportImportAnomaly.SelectByFKUser(vintFK,  ref rdtReportImportAnomaly);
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
        /// Removes the rows matched by vintFK through DeleteByFKUser. Each call uses its own
        /// data-layer connection, with no transaction from this class.
        /// </summary>
        public Boolean DeleteRowsByFKUser(int vintFK)
        {
            Boolean blnRtn = true;
            clsDALReportImportAnomaly clsDALReportImportAnomaly = new clsDALReportImportAnomaly();
            try
            {
                blnRtn = clsDALReportImportAnomaly.DeleteByFKUser(vintFK);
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
