/*
 * Business-layer access to report EPS payroll status rows. Each method builds a new
 * clsDALReportEPSPayrollStatus, forwards the call and returns the data layer's boolean. Inserts
 * and updates first pass the row through clsReportEPSPayrollStatusValidate, which reports problems
 * into the caller's message list; a failing row never reaches the database. Methods with rcnn and
 * rtrn run on a connection and transaction the caller opened, so several writes can succeed or
 * fail together, and the caller commits. Reads and deletes work by primary key, by company key or
 * by user key, and errors are caught and rethrown as exceptions.
 */
namespace CALDATIX
{
    using BELNETIX;
    using DraleRix;
    using System;
    using System.Collections.Generic;
    using System.Data.SqlClient;

    public class clsReportEPSPayrollStatus
    {
        /// <summary>
        /// Reads one row by primary key into the caller's table, which is filled in place through
        /// the ref argument. The returned flag comes straight from SelectRow.
        /// </summary>
        public bool GetReportEPSPayrollStatusRow(int vintPK, ref dstReportEPSPayrollStatus.tblReportEPSPayrollStatusDataTable rdtReportEPSPayrollStatus)
        {
            bool blnReturn = true;
            clsDALReportEPSPayrollStatus objDALReportEPSPayrollStatus = new clsDALReportEPSPayrollStatus();
            try
            {
                blnReturn = objDALReportEPSPayrollStatus.SelectRow(vintPK, ref rdtReportEPSPayrollStatus);
            }
            catch (SqlException exception)
            {
                // Rethrown at once, so a failure reaches the caller as an exception and never as a
                // false return.
                blnReturn = false;
                throw exception;
            }
            catch (Exception exception)
            {
                blnReturn = false;
                throw exception;
            }
            return blnReturn;
        }

        /// <summary>
        /// Loads rows with no filter argument. The selection lies with SelectRows, and the table is
        /// filled by reference.
        /// </summary>
        public bool GetReportEPSPayrollStatusRows(ref dstReportEPSPayrollStatus.tblReportEPSPayrollStatusDataTable rdtReportEPSPayrollStatus)
        {
            bool blnReturn = true;
            clsDALReportEPSPayrollStatus objDALReportEPSPayrollStatus = new clsDALReportEPSPayrollStatus();
            try
            {
                blnReturn = objDALReportEPSPayrollStatus.SelectRows(ref rdtReportEPSPayrollStatus);
            }
            catch (SqlException exception)
            {
                blnReturn = false;
                throw exception;
            }
            catch (Exception exception)
            {
                blnReturn = false;
                throw exception;
            }
            return blnReturn;
        }

        /// <summary>
        /// Removes the row with the given key through a fresh data-layer object. There is no
        /// connection or transaction parameter, so this delete cannot join a caller's transaction
        /// through rcnn and rtrn.
        /// </summary>
        public bool DeleteReportEPSPayrollStatusRow(int vintPK)
        {
            bool blnReturn = true;
            clsDALReportEPSPayrollStatus objDALReportEPSPayrollStatus = new clsDALReportEPSPayrollStatus();
            try
            {
                blnReturn = objDALReportEPSPayrollStatus.DeleteRow(vintPK);
            }
            catch (SqlException exception)
            {
                blnReturn = false;
                throw exception;
            }
            catch (Exception exception)
            {
                blnReturn = false;
                throw exception;
            }
            return blnReturn;
        }

        /// <summary>
        /// No key is passed, so the rows removed are chosen entirely by the data layer's
        /// DeleteRows. The flag it reports is returned unchanged.
        /// </summary>
        public bool DeleteReportEPSPayrollStatusRows()
        {
            bool blnReturn = true;
            clsDALReportEPSPayrollStatus objDALReportEPSPayrollStatus = new clsDALReportEPSPayrollStatus();
            try
            {
                blnReturn = objDALReportEPSPayrollStatus.DeleteRows();
            }
            catch (SqlException exception)
            {
                blnReturn = false;
                throw exception;
            }
            catch (Exception exception)
            {
                blnReturn = false;
                throw exception;
            }
            return blnReturn;
        }

        /// <summary>
        /// Validation gates the insert. ValidateReportEPSPayrollStatus adds any messages to
        /// rlsBLLMessage, and on false this method returns false with no insert. On success the
        /// data layer's result is returned and the new key lands in rintPKRowJustInserted.
        /// </summary>
        public bool InsertRow(dstReportEPSPayrollStatus.tblReportEPSPayrollStatusRow vdrReportEPSPayrollStatus, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            clsDALReportEPSPayrollStatus objDALReportEPSPayrollStatus = new clsDALReportEPSPayrollStatus();
            clsReportEPSPayrollStatusValidate objReportEPSPayrollStatusValidate = new clsReportEPSPayrollStatusValidate();
            try
            {
                if (objReportEPSPayrollStatusValidate.ValidateReportEPSPayrollStatus(vdrReportEPSPayrollStatus, ref rlsBLLMessage))
                {
                    blnReturn = objDALReportEPSPayrollStatus.InsertRow(vdrReportEPSPayrollStatus, ref rintPKRowJustInserted);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException exception)
            {
                blnReturn = false;
                throw exception;
            }
            catch (Exception exception)
            {
                blnReturn = false;
                throw exception;
            }
            return blnReturn;
        }

        /// <summary>
        /// Transactional insert. The row is validated the same way, then inserted on the caller's
        /// rcnn and rtrn, both passed by reference. The caller must open them beforehand and commit
        /// or roll back afterwards.
        /// </summary>
        public bool InsertRow(dstReportEPSPayrollStatus.tblReportEPSPayrollStatusRow vdrReportEPSPayrollStatus, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturn = true;
            clsDALReportEPSPayrollStatus objDALReportEPSPayrollStatus = new clsDALReportEPSPayrollStatus();
            clsReportEPSPayrollStatusValidate objReportEPSPayrollStatusValidate = new clsReportEPSPayrollStatusValidate();
            try
            {
                if (objReportEPSPayrollStatusValidate.ValidateReportEPSPayrollStatus(vdrReportEPSPayrollStatus, ref rlsBLLMessage))
                {
                    blnReturn = objDALReportEPSPayrollStatus.InsertRow(vdrReportEPSPayrollStatus, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException exception)
            {
                blnReturn = false;
                throw exception;
            }
            catch (Exception exception)
            {
                blnReturn = false;
                throw exception;
            }
            return blnReturn;
        }

        /// <summary>
        /// Validates before updating. A row that fails leaves the stored data unchanged, and the
        /// caller reads the reasons from rlsBLLMessage.
        /// </summary>
        public bool UpdateRow(dstReportEPSPayrollStatus.tblReportEPSPayrollStatusRow vdrReportEPSPayrollStatus, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            clsDALReportEPSPayrollStatus objDALReportEPSPayrollStatus = new clsDALReportEPSPayrollStatus();
            clsReportEPSPayrollStatusValidate objReportEPSPayrollStatusValidate = new clsReportEPSPayrollStatusValidate();
            try
            {
                if (objReportEPSPayrollStatusValidate.ValidateReportEPSPayrollStatus(vdrReportEPSPayrollStatus, ref rlsBLLMessage))
                {
                    blnReturn = objDALReportEPSPayrollStatus.UpdateRow(vdrReportEPSPayrollStatus);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException exception)
            {
                blnReturn = false;
                throw exception;
            }
            catch (Exception exception)
            {
                blnReturn = false;
                throw exception;
            }
            return blnReturn;
        }

        /// <summary>
        /// Update on the caller's connection and transaction, after the same validation. This
        /// method neither commits nor rolls back, so on a false result the caller decides what
        /// happens to the transaction.
        /// </summary>
        public bool UpdateRow(dstReportEPSPayrollStatus.tblReportEPSPayrollStatusRow vdrReportEPSPayrollStatus, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturn = true;
            clsDALReportEPSPayrollStatus objDALReportEPSPayrollStatus = new clsDALReportEPSPayrollStatus();
            clsReportEPSPayrollStatusValidate objReportEPSPayrollStatusValidate = new clsReportEPSPayrollStatusValidate();
            try
            {
                if (objReportEPSPayrollStatusValidate.ValidateReportEPSPayrollStatus(vdrReportEPSPayrollStatus, ref rlsBLLMessage))
                {
                    blnReturn = objDALReportEPSPayrollStatus.UpdateRow(vdrReportEPSPayrollStatus, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException exception)
            {
                blnReturn = false;
                throw exception;
            }
            catch (Exception exception)
            {
                blnReturn = false;
                throw exception;
            }
            return blnReturn;
        }

        /// <summary>
        /// Update-or-insert without validation: the key alone decides the path. No messages are
        /// written to rlsBLLMessage by this method or by the data-layer calls it makes.
        /// </summary>
        public bool SaveRow(dstReportEPSPayrollStatus.tblReportEPSPayrollStatusRow vdrReportEPSPayrollStatus, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            clsDALReportEPSPayrollStatus objDALReportEPSPayrollStatus = new clsDALReportEPSPayrollStatus();
            try
            {
                // For example, lngPKReportEPSPayrollStatus of 9 updates row 9 and leaves
                // rintPKRowJustInserted alone, while a key of 0 inserts and writes the new key
                // back through rintPKRowJustInserted.
                if (vdrReportEPSPayrollStatus.lngPKReportEPSPayrollStatus > 0)
                {
                    blnReturn = objDALReportEPSPayrollStatus.UpdateRow(vdrReportEPSPayrollStatus);
                }
                else
                {
                    blnReturn = objDALReportEPSPayrollStatus.InsertRow(vdrReportEPSPayrollStatus, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException exception)
            {
                blnReturn = false;
                throw exception;
            }
            catch (Exception exception)
            {
                blnReturn = false;
                throw exception;
            }
            return blnReturn;
        }

        /// <summary>
        /// Same update-or-insert choice as the overload above, run on the caller's rcnn and rtrn,
        /// so the save commits or rolls back together with the caller's other writes.
        /// </summary>
        public bool SaveRow(dstReportEPSPayrollStatus.tblReportEPSPayrollStatusRow vdrReportEPSPayrollStatus, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturn = true;
            clsDALReportEPSPayrollStatus objDALReportEPSPayrollStatus = new clsDALReportEPSPayrollStatus();
            try
            {
                if (vdrReportEPSPayrollStatus.lngPKReportEPSPayrollStatus > 0)
                {
                    blnReturn = objDALReportEPSPayrollStatus.UpdateRow(vdrReportEPSPayrollStatus, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = objDALReportEPSPayrollStatus.InsertRow(vdrReportEPSPayrollStatus, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException exception)
            {
                blnReturn = false;
                throw exception;
            }
            catch (Exception exception)
            {
                blnReturn = false;
                throw exception;
            }
            return blnReturn;
        }

        /// <summary>
        /// Fills the caller's table with the data layer's selection for the company key. vintFK is
        /// forwarded unchanged, with no check for zero or negative values.
        /// </summary>
        public bool GetRowsByFKCompany(int vintFK, ref dstReportEPSPayrollStatus.tblReportEPSPayrollStatusDataTable rdtReportEPSPayrollStatus)
        {
            bool blnReturn = true;
            clsDALReportEPSPayrollStatus objDALReportEPSPayrollStatus = new clsDALReportEPSPayrollStatus();
            try
            {
                blnReturn = objDALReportEPSPayrollStatus.SelectByFKCompany(vintFK, ref rdtReportEPSPayrollStatus);
            }
            catch (SqlException exception)
            {
                blnReturn = false;
                throw exception;
            }
            catch (Exception exception)
            {
                blnReturn = false;
                throw exception;
            }
            return blnReturn;
        }

        /// <summary>
        /// User-key counterpart of GetRowsByFKCompany, calling SelectByFKUser and filling the same
        /// kind of table by reference.
        /// </summary>
        public bool GetRowsByFKUser(int vintFK, ref dstReportEPSPayrollStatus.tblReportEPSPayrollStatusDataTable rdtReportEPSPayrollStatus)
        {
            bool blnReturn = true;
            clsDALReportEPSPayrollStatus objDALReportEPSPayrollStatus = new clsDALReportEPSPayrollStatus();
            try
            {
                blnReturn = objDALReportEPSPayrollStatus.SelectByFKUser(vintFK, ref rdtReportEPSPayrollStatus);
            }
            catch (SqlException exception)
            {
                blnReturn = false;
                throw exception;
            }
            catch (Exception exception)
            {
                blnReturn = false;
                throw exception;
            }
            return blnReturn;
        }

        /// <summary>
        /// Removes rows by company key in one standalone data-layer call. The flag returned is
        /// DeleteByFKCompany's own, and errors propagate after the catch blocks.
        /// </summary>
        public bool DeleteRowsByFKCompany(int vintFK)
        {
            bool blnReturn = true;
            clsDALReportEPSPayrollStatus objDALReportEPSPayrollStatus = new clsDALReportEPSPayrollStatus();
            try
            {
                blnReturn = objDALReportEPSPayrollStatus.DeleteByFKCompany(vintFK);
            }
            catch (SqlException exception)
            {
                blnReturn = false;
                throw exception;
            }
            catch (Exception exception)
            {
                blnReturn = false;
                throw exception;
            }
            return blnReturn;
        }

        /// <summary>
        /// User-key counterpart of DeleteRowsByFKCompany; like it, it takes no connection or
        /// transaction and returns the data layer's result.
        /// </summary>
        public bool DeleteRowsByFKUser(int vintFK)
        {
            bool blnReturn = true;
            clsDALReportEPSPayrollStatus objDALReportEPSPayrollStatus = new clsDALReportEPSPayrollStatus();
            try
            {
                blnReturn = objDALReportEPSPayrollStatus.DeleteByFKUser(vintFK);
            }
            catch (SqlException exception)
            {
                blnReturn = false;
                throw exception;
            }
            catch (Exception exception)
            {
                blnReturn = false;
                throw exception;
            }
            return blnReturn;
        }
    }
}
