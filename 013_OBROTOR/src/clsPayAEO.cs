/*
 * Business layer over clsDALPayAEO for tblPayAEO rows. Each method builds its own data-access
 * object, forwards the call and returns the data layer's bool, with rows and tables moving through
 * typed dstPayAEO objects. Insert and update first pass the row to clsPayAEOValidate and reach the
 * data layer only if it accepts, with the caller's message list passed along. Each write has a
 * second overload that forwards a caller-supplied SqlConnection and SqlTransaction, so several
 * writes can share one transaction. SaveRow chooses update or insert from the row's primary key.
 * Exceptions are rethrown after the local flag is cleared.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    /// <summary>
    /// Holds no fields, since every call creates its own data-access and validator objects, so one
    /// instance can serve any number of calls.
    /// </summary>
    public class clsPayAEO
    {
        /// <summary>
        /// Fills the caller's table with the row whose primary key is vintPK. The table is passed
        /// by ref, so the data layer may fill or replace it.
        /// </summary>
        public bool GetPayAEORow(Int32 vintPK, ref dstPayAEO.tblPayAEODataTable rdtPayAEO)
        {
            bool blnReturn = true;
            clsDALPayAEO objDALPayAEO = new clsDALPayAEO();

            try
            {
                blnReturn = objDALPayAEO.SelectRow(vintPK, ref rdtPayAEO);
            }
            catch (SqlException Sex) { blnReturn = false; throw Sex; }
            catch (Exception Ex) { blnReturn = false; throw Ex; }

            return blnReturn;
        }
        /// <summary>
        /// Loads every row of the table into the caller's table, with no filter.
        /// </summary>
        public bool GetPayAEORows(ref dstPayAEO.tblPayAEODataTable rdtPayAEO)
        {
            bool blnReturn = true;
            clsDALPayAEO objDALPayAEO = new clsDALPayAEO();

            try
            {
                blnReturn = objDALPayAEO.SelectRows(ref rdtPayAEO);
            }
            catch (SqlException Sex) { blnReturn = false; throw Sex; }
            catch (Exception Ex) { blnReturn = false; throw Ex; }

            return blnReturn;
        }
        /// <summary>
        /// Deletes the single row with key vintPK and returns whatever the data layer reports.
        /// </summary>
        public bool DeletePayAEORow(Int32 vintPK)
        {
            bool blnReturn = true;
            clsDALPayAEO objDALPayAEO = new clsDALPayAEO();

            try
            {
                blnReturn = objDALPayAEO.DeleteRow(vintPK);
            }
            catch (SqlException Sex) { blnReturn = false; throw Sex; }
            catch (Exception Ex) { blnReturn = false; throw Ex; }

            return blnReturn;
        }
        /// <summary>
        /// Deletes all rows in one data-layer call, with no key or foreign-key filter.
        /// </summary>
        public bool DeletePayAEORows()
        {
            bool blnReturn = true;
            clsDALPayAEO objDALPayAEO = new clsDALPayAEO();

            try
            {
                blnReturn = objDALPayAEO.DeleteRows();
            }
            catch (SqlException Sex) { blnReturn = false; throw Sex; }
            catch (Exception Ex) { blnReturn = false; throw Ex; }

            return blnReturn;
        }
        /// <summary>
        /// Validation comes first. If it fails, the method returns false, the data layer is not
        /// called and rintPKRowJustInserted keeps its incoming value. If it passes, the new key
        /// comes back through rintPKRowJustInserted.
        /// </summary>
        public bool InsertRow(dstPayAEO.tblPayAEORow vdrPayAEO, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            clsDALPayAEO objDALPayAEO = new clsDALPayAEO();
            clsPayAEOValidate objclsPayAEOValidate = new clsPayAEOValidate();

            try
            {
                if (objclsPayAEOValidate.ValidatePayAEO(vdrPayAEO, ref rlsBLLMessage))
                {
                    blnReturn = objDALPayAEO.InsertRow(vdrPayAEO, ref rintPKRowJustInserted);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException Sex)
            {
                // The rethrow replaces the local false, so callers see the exception instead of a
                // false result.
                blnReturn = false;
                throw Sex;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }

            return blnReturn;
        }
        /// <summary>
        /// Works like the overload above, but the insert runs on the caller's connection and
        /// transaction. This method does not open, commit, roll back or close them, so the caller
        /// controls their lifetime.
        /// </summary>
        public bool InsertRow(dstPayAEO.tblPayAEORow vdrPayAEO, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturn = true;
            clsDALPayAEO objDALPayAEO = new clsDALPayAEO();
            clsPayAEOValidate objclsPayAEOValidate = new clsPayAEOValidate();

            try
            {
                if (objclsPayAEOValidate.ValidatePayAEO(vdrPayAEO, ref rlsBLLMessage))
                {
                    blnReturn = objDALPayAEO.InsertRow(vdrPayAEO, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException Sex)
            {
                blnReturn = false;
                throw Sex;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }

            return blnReturn;
        }
        /// <summary>
        /// Validates before updating; a failed check returns false without touching the database.
        /// </summary>
        public bool UpdateRow(dstPayAEO.tblPayAEORow vdrPayAEO, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            clsDALPayAEO objDALPayAEO = new clsDALPayAEO();
            clsPayAEOValidate objclsPayAEOValidate = new clsPayAEOValidate();

            try
            {
                if (objclsPayAEOValidate.ValidatePayAEO(vdrPayAEO, ref rlsBLLMessage))
                {
                    blnReturn = objDALPayAEO.UpdateRow(vdrPayAEO);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException Sex)
            {
                blnReturn = false;
                throw Sex;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }

            return blnReturn;
        }
        /// <summary>
        /// The row is validated, then updated on the caller's connection and transaction, which
        /// stay in the caller's hands for later work.
        /// </summary>
        public bool UpdateRow(dstPayAEO.tblPayAEORow vdrPayAEO, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturn = true;
            clsDALPayAEO objDALPayAEO = new clsDALPayAEO();
            clsPayAEOValidate objclsPayAEOValidate = new clsPayAEOValidate();

            try
            {
                if (objclsPayAEOValidate.ValidatePayAEO(vdrPayAEO, ref rlsBLLMessage))
                {
                    blnReturn = objDALPayAEO.UpdateRow(vdrPayAEO, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException Sex)
            {
                blnReturn = false;
                throw Sex;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }

            return blnReturn;
        }
        /// <summary>
        /// A key above zero marks an existing row, which is updated. A key of zero or below is
        /// inserted and its new key returned. This path calls the data layer directly, without
        /// clsPayAEOValidate.
        /// </summary>
        public bool SaveRow(dstPayAEO.tblPayAEORow vdrPayAEO, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            clsDALPayAEO objDALPayAEO = new clsDALPayAEO();

            try
            {
                if (vdrPayAEO.lngPKPayAEO > 0)
                {
                    // On this path rintPKRowJustInserted is left as the caller passed it.
                    blnReturn = objDALPayAEO.UpdateRow(vdrPayAEO);
                }
                else
                {
                    blnReturn = objDALPayAEO.InsertRow(vdrPayAEO, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException Sex)
            {
                blnReturn = false;
                throw Sex;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }

            return blnReturn;
        }
        /// <summary>
        /// Transactional form of SaveRow, with the same key test and no validation step. Both
        /// branches use the caller's connection and transaction.
        /// </summary>
        public bool SaveRow(dstPayAEO.tblPayAEORow vdrPayAEO, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturn = true;
            clsDALPayAEO objDALPayAEO = new clsDALPayAEO();

            try
            {
                if (vdrPayAEO.lngPKPayAEO > 0)
                {
                    blnReturn = objDALPayAEO.UpdateRow(vdrPayAEO, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = objDALPayAEO.InsertRow(vdrPayAEO, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException Sex)
            {
                blnReturn = false;
                throw Sex;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }

            return blnReturn;
        }
        /// <summary>
        /// Fetches the rows whose FKPay key equals vintFK; several rows may match.
        /// </summary>
        public bool GetRowsByFKPay(System.Int32 vintFK, ref dstPayAEO.tblPayAEODataTable rdtPayAEO)
        {
            bool blnReturn = true;
            clsDALPayAEO objDALPayAEO = new clsDALPayAEO();

            try
            {
                blnReturn = objDALPayAEO.SelectByFKPay(vintFK, ref rdtPayAEO);
            }
            catch (SqlException Sex) { blnReturn = false; throw Sex; }
            catch (Exception Ex) { blnReturn = false; throw Ex; }

            return blnReturn;
        }
        /// <summary>
        /// The same kind of lookup, keyed on FKLUAEO.
        /// </summary>
        public bool GetRowsByFKLUAEO(System.Int32 vintFK, ref dstPayAEO.tblPayAEODataTable rdtPayAEO)
        {
            bool blnReturn = true;
            clsDALPayAEO objDALPayAEO = new clsDALPayAEO();

            try
            {
                blnReturn = objDALPayAEO.SelectByFKLUAEO(vintFK, ref rdtPayAEO);
            }
            catch (SqlException Sex) { blnReturn = false; throw Sex; }
            catch (Exception Ex) { blnReturn = false; throw Ex; }

            return blnReturn;
        }
        /// <summary>
        /// The same kind of lookup, keyed on FKEmployeeAEO.
        /// </summary>
        public bool GetRowsByFKEmployeeAEO(System.Int32 vintFK, ref dstPayAEO.tblPayAEODataTable rdtPayAEO)
        {
            bool blnReturn = true;
            clsDALPayAEO objDALPayAEO = new clsDALPayAEO();

            try
            {
                blnReturn = objDALPayAEO.SelectByFKEmployeeAEO(vintFK, ref rdtPayAEO);
            }
            catch (SqlException Sex) { blnReturn = false; throw Sex; }
            catch (Exception Ex) { blnReturn = false; throw Ex; }

            return blnReturn;
        }
        /// <summary>
        /// Deletes every row whose FKPay key equals vintFK; the bool is the data layer's result,
        /// including when nothing matches.
        /// </summary>
        public bool DeleteRowsByFKPay(System.Int32 vintFK)
        {
            bool blnReturn = true;
            clsDALPayAEO objDALPayAEO = new clsDALPayAEO();

            try
            {
                blnReturn = objDALPayAEO.DeleteByFKPay(vintFK);
            }
            catch (SqlException Sex) { blnReturn = false; throw Sex; }
            catch (Exception Ex) { blnReturn = false; throw Ex; }

            return blnReturn;
        }
        /// <summary>
        /// Deletes every row whose FKLUAEO key equals vintFK.
        /// </summary>
        public bool DeleteRowsByFKLUAEO(System.Int32 vintFK)
        {
            bool blnReturn = true;
            clsDALPayAEO objDALPayAEO = new clsDALPayAEO();

            try
            {
                blnReturn = objDALPayAEO.DeleteByFKLUAEO(vintFK);
            }
            catch (SqlException Sex) { blnReturn = false; throw Sex; }
            catch (Exception Ex) { blnReturn = false; throw Ex; }

            return blnReturn;
        }
        /// <summary>
        /// Deletes every row whose FKEmployeeAEO key equals vintFK.
        /// </summary>
        public bool DeleteRowsByFKEmployeeAEO(System.Int32 vintFK)
        {
            bool blnReturn = true;
            clsDALPayAEO objDALPayAEO = new clsDALPayAEO();

            try
            {
                blnReturn = objDALPayAEO.DeleteByFKEmployeeAEO(vintFK);
            }
            catch (SqlException Sex) { blnReturn = false; throw Sex; }
            catch (Exception Ex) { blnReturn = false; throw Ex; }

            return blnReturn;
        }
    }
}
