/*
 * Business-layer wrapper for general-ledger rows that forwards each request to a new
 * clsDALGeneralLedger and passes back its boolean and filled tables. InsertRow and UpdateRow run
 * clsGeneralLedgerValidate first and touch the database only when it returns true. SaveRow chooses
 * between update and insert from the row's key. Company-scoped members read or delete rows by the
 * company foreign key and create a placeholder row described as "(None)". Write operations exist
 * twice: without connection arguments, and with a caller-owned SqlConnection and SqlTransaction
 * forwarded by reference.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Windows.Forms;
using DraleRix;
using BELNETIX;
using CALLENEX;
using Newtonsoft.Json;

namespace CALDATIX
{
    /// <summary>
    /// Declares no fields; each call builds its own data-layer and validator objects, so calls
    /// share no state.
    /// </summary>
    public class clsGeneralLedger
    {
        /// <summary>
        /// Reads one ledger row by primary key vintPK into rdtGeneralLedger and returns SelectRow's
        /// result.
        /// </summary>
        public bool GetGeneralLedgerRow(int vintPK, ref dstGeneralLedger.tblGeneralLedgerDataTable rdtGeneralLedger)
        {
            bool blnRtn = true;
            clsDALGeneralLedger ODALGeneralLedger = new clsDALGeneralLedger();

            // Every handler in this class rethrows, so a false return comes only from a validator
            // or the data layer, never from an exception.
            try
            {
                blnRtn = ODALGeneralLedger.SelectRow(vintPK, ref rdtGeneralLedger);
            }
            catch (SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
            }
            catch (Exception Exc)
            {
                blnRtn = false;
                throw Exc;
            }

            return blnRtn;
        }
        /// <summary>
        /// Reads with no key into the same by-reference table; the selection is defined by
        /// SelectRows.
        /// </summary>
        public bool GetGeneralLedgerRows(ref dstGeneralLedger.tblGeneralLedgerDataTable rdtGeneralLedger)
        {
            bool blnRtn = true;
            clsDALGeneralLedger ODALGeneralLedger = new clsDALGeneralLedger();

            try
            {
                blnRtn = ODALGeneralLedger.SelectRows(ref rdtGeneralLedger);
            }
            catch (SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
            }
            catch (Exception Exc)
            {
                blnRtn = false;
                throw Exc;
            }

            return blnRtn;
        }
        /// <summary>
        /// Deletes by primary key and returns DeleteRow's verdict unchanged.
        /// </summary>
        public bool DeleteGeneralLedgerRow(int vintPK)
        {
            bool blnRtn = true;
            clsDALGeneralLedger ODALGeneralLedger = new clsDALGeneralLedger();

            try
            {
                blnRtn = ODALGeneralLedger.DeleteRow(vintPK);
            }
            catch (SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
            }
            catch (Exception Exc)
            {
                blnRtn = false;
                throw Exc;
            }

            return blnRtn;
        }
        /// <summary>
        /// No key or company argument is given, so nothing in this method narrows what DeleteRows
        /// removes.
        /// </summary>
        public bool DeleteGeneralLedgerRows()
        {
            bool blnRtn = true;
            clsDALGeneralLedger ODALGeneralLedger = new clsDALGeneralLedger();

            try
            {
                blnRtn = ODALGeneralLedger.DeleteRows();
            }
            catch (SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
            }
            catch (Exception Exc)
            {
                blnRtn = false;
                throw Exc;
            }

            return blnRtn;
        }
        /// <summary>
        /// Validate-then-insert. rlsBLLMessage is handed to the validator by reference, and on
        /// success rintPKRowJustInserted is passed by reference to the data-layer insert so that
        /// call can write the new key back.
        /// </summary>
        public bool InsertRow(dstGeneralLedger.tblGeneralLedgerRow vdrGeneralLedger, ref Int32 rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;
            clsDALGeneralLedger ODALGeneralLedger = new clsDALGeneralLedger();
            clsGeneralLedgerValidate OGeneralLedgerValidate = new clsGeneralLedgerValidate();

            try
            {
                // If validation fails, nothing reaches the database, false is returned, and
                // rintPKRowJustInserted keeps the value the caller set.
                if (OGeneralLedgerValidate.ValidateGeneralLedger(vdrGeneralLedger, ref rlsBLLMessage))
                {
                    blnRtn = ODALGeneralLedger.InsertRow(vdrGeneralLedger, ref rintPKRowJustInserted);
                }
                else
                {
                    blnRtn = false;
                }

            }
            catch (SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
            }
            catch (Exception Exc)
            {
                blnRtn = false;
                throw Exc;
            }

            return blnRtn;
        }
        /// <summary>
        /// Same validation gate as the plain InsertRow, but the insert receives the caller's rcnn
        /// and rtrn; this method neither opens nor finishes them, so commit or rollback stays with
        /// the caller.
        /// </summary>
        public bool InsertRow(dstGeneralLedger.tblGeneralLedgerRow vdrGeneralLedger, ref Int32 rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRtn = true;
            clsDALGeneralLedger ODALGeneralLedger = new clsDALGeneralLedger();
            clsGeneralLedgerValidate OGeneralLedgerValidate = new clsGeneralLedgerValidate();

            try
            {
                if (OGeneralLedgerValidate.ValidateGeneralLedger(vdrGeneralLedger, ref rlsBLLMessage))
                {
                    blnRtn = ODALGeneralLedger.InsertRow(vdrGeneralLedger, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRtn = false;
                }

            }
            catch (SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
            }
            catch (Exception Exc)
            {
                blnRtn = false;
                throw Exc;
            }

            return blnRtn;
        }
        /// <summary>
        /// Validates, then updates the row through the data layer; a validation failure returns
        /// false with no database call.
        /// </summary>
        public bool UpdateRow(dstGeneralLedger.tblGeneralLedgerRow vdrGeneralLedger,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;
            clsDALGeneralLedger ODALGeneralLedger = new clsDALGeneralLedger();
            clsGeneralLedgerValidate OGeneralLedgerValidate = new clsGeneralLedgerValidate();

            try
            {
                if (OGeneralLedgerValidate.ValidateGeneralLedger(vdrGeneralLedger, ref rlsBLLMessage))
                {
                    blnRtn = ODALGeneralLedger.UpdateRow(vdrGeneralLedger);
                }
                else
                {
                    blnRtn = false;
                }

            }
            catch (SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
            }
            catch (Exception Exc)
            {
                blnRtn = false;
                throw Exc;
            }

            return blnRtn;
        }
        /// <summary>
        /// Transactional update: rcnn and rtrn are forwarded by reference only after validation
        /// passes, and their lifetime stays with the caller.
        /// </summary>
        public bool UpdateRow(dstGeneralLedger.tblGeneralLedgerRow vdrGeneralLedger,
            ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRtn = true;
            clsDALGeneralLedger ODALGeneralLedger = new clsDALGeneralLedger();
            clsGeneralLedgerValidate OGeneralLedgerValidate = new clsGeneralLedgerValidate();

            try
            {
                if (OGeneralLedgerValidate.ValidateGeneralLedger(vdrGeneralLedger, ref rlsBLLMessage))
                {
                    blnRtn = ODALGeneralLedger.UpdateRow(vdrGeneralLedger, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRtn = false;
                }

            }
            catch (SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
            }
            catch (Exception Exc)
            {
                blnRtn = false;
                throw Exc;
            }

            return blnRtn;
        }
        /// <summary>
        /// Chooses update or insert from lngPKGeneralLedger and makes a single data-layer call.
        /// </summary>
        public bool SaveRow(dstGeneralLedger.tblGeneralLedgerRow vdrGeneralLedger, ref Int32 rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;
            clsDALGeneralLedger ODALGeneralLedger = new clsDALGeneralLedger();

            try
            {
                // Example: lngPKGeneralLedger = 5 updates the existing row and leaves
                // rintPKRowJustInserted untouched; 0 or a negative key inserts, with
                // rintPKRowJustInserted passed by reference to the insert.
                if (vdrGeneralLedger.lngPKGeneralLedger > 0)
                {
                    blnRtn = ODALGeneralLedger.UpdateRow(vdrGeneralLedger);
                }
                else
                {
                    blnRtn = ODALGeneralLedger.InsertRow(vdrGeneralLedger, ref rintPKRowJustInserted);
                }

            }
            catch (SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
            }
            catch (Exception Exc)
            {
                blnRtn = false;
                throw Exc;
            }

            return blnRtn;
        }
        /// <summary>
        /// Same key rule as the save above; both branches receive the caller's rcnn and rtrn by
        /// reference.
        /// </summary>
        public bool SaveRow(dstGeneralLedger.tblGeneralLedgerRow vdrGeneralLedger, ref Int32 rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRtn = true;
            clsDALGeneralLedger ODALGeneralLedger = new clsDALGeneralLedger();

            try
            {
                if (vdrGeneralLedger.lngPKGeneralLedger > 0)
                {
                    blnRtn = ODALGeneralLedger.UpdateRow(vdrGeneralLedger, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRtn = ODALGeneralLedger.InsertRow(vdrGeneralLedger, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }

            }
            catch (SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
            }
            catch (Exception Exc)
            {
                blnRtn = false;
                throw Exc;
            }

            return blnRtn;
        }
        /// <summary>
        /// Fills rdtGeneralLedger with the rows SelectByFKCompany returns for company key vintFK.
        /// </summary>
        public bool GetRowsByFKCompany(Int32 vintFK, ref dstGeneralLedger.tblGeneralLedgerDataTable rdtGeneralLedger)
        {
            bool blnRtn = true;
            clsDALGeneralLedger ODALGeneralLedger = new clsDALGeneralLedger();

            try
            {
                blnRtn = ODALGeneralLedger.SelectByFKCompany(vintFK, ref rdtGeneralLedger);
            }
            catch (SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
            }
            catch (Exception Exc)
            {
                blnRtn = false;
                throw Exc;
            }

            return blnRtn;
        }
        /// <summary>
        /// Deletes by company foreign key rather than primary key; the boolean is
        /// DeleteByFKCompany's result.
        /// </summary>
        public bool DeleteRowsByFKCompany(Int32 vintFK)
        {
            bool blnRtn = true;
            clsDALGeneralLedger ODALGeneralLedger = new clsDALGeneralLedger();

            try
            {
                blnRtn = ODALGeneralLedger.DeleteByFKCompany(vintFK);
            }
            catch (SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
            }
            catch (Exception Exc)
            {
                blnRtn = false;
                throw Exc;
            }

            return blnRtn;
        }
        /// <summary>
        /// Builds a placeholder ledger row for company vintFKCompany and inserts it straight
        /// through the data layer, returning the insert's result.
        /// </summary>
        public bool InsertNoneRow(Int32 vintFKCompany, ref Int32 rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;
            dstGeneralLedger.tblGeneralLedgerDataTable dtbGeneralLedger = new dstGeneralLedger.tblGeneralLedgerDataTable();
            dstGeneralLedger.tblGeneralLedgerRow drowNewRow;
            clsDALGeneralLedger ODALGeneralLedger = new clsDALGeneralLedger();

            try
            {
                // The row comes from a new, empty table and is never added to it, so only the
                // data-layer insert persists it. Columns other than lngFKCompany and
                // strGLDescription keep whatever a new row of the typed table starts with.
                drowNewRow = dtbGeneralLedger.NewtblGeneralLedgerRow();
                drowNewRow.lngFKCompany = vintFKCompany;
                // Every placeholder created by either InsertNoneRow overload carries this exact
                // description text.
                drowNewRow.strGLDescription = "(None)";

                blnRtn = ODALGeneralLedger.InsertRow(drowNewRow, ref rintPKRowJustInserted);
            }
            catch (SqlException)
            {
                blnRtn = false;
                // A bare throw rethrows the caught exception with its original stack trace.
                throw;
            }
            catch (Exception)
            {
                blnRtn = false;
                throw;
            }

            return blnRtn;
        }
        /// <summary>
        /// Transactional form of InsertNoneRow: the same placeholder row is built and inserted
        /// using the caller's rcnn and rtrn, which this method only forwards.
        /// </summary>
        public bool InsertNoneRow(Int32 vintFKCompany, ref Int32 rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRtn = true;
            dstGeneralLedger.tblGeneralLedgerDataTable dtbGeneralLedger = new dstGeneralLedger.tblGeneralLedgerDataTable();
            dstGeneralLedger.tblGeneralLedgerRow drowNewRow;
            clsDALGeneralLedger ODALGeneralLedger = new clsDALGeneralLedger();

            try
            {
                drowNewRow = dtbGeneralLedger.NewtblGeneralLedgerRow();
                drowNewRow.lngFKCompany = vintFKCompany;
                drowNewRow.strGLDescription = "(None)";

                blnRtn = ODALGeneralLedger.InsertRow(drowNewRow, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
            }
            catch (SqlException)
            {
                blnRtn = false;
                throw;
            }
            catch (Exception)
            {
                blnRtn = false;
                throw;
            }

            return blnRtn;
        }
        /// <summary>
        /// Fills rdtGeneralLedger through SelectNoneByFKCompany for company key vintFK; which rows
        /// qualify is decided by that data-layer query.
        /// </summary>
        public bool GetNoneByFKCompany(Int32 vintFK, ref dstGeneralLedger.tblGeneralLedgerDataTable rdtGeneralLedger)
        {
            bool blnRtn = true;
            clsDALGeneralLedger ODALGeneralLedger = new clsDALGeneralLedger();

            try
            {
                blnRtn = ODALGeneralLedger.SelectNoneByFKCompany(vintFK, ref rdtGeneralLedger);
            }
            catch (SqlException)
            {
                blnRtn = false;
                throw;
            }
            catch (Exception)
            {
                blnRtn = false;
                throw;
            }

            return blnRtn;
        }
    }
}
