/*
 * Business-layer wrapper over clsDALLastYearPay for dstLastYearPay.tblLastYearPay rows, offering
 * read, delete, insert, update and save calls that each return a bool. Every method creates its
 * own DAL object, passes its arguments through and rethrows any SqlException or other exception,
 * so false means the DAL or clsLastYearPayValidate reported failure. InsertRow and UpdateRow
 * validate before writing, and SaveRow picks one of them from the row's primary key, so saves are
 * validated too. Rows can also be read or deleted by two foreign keys, Employee and
 * LUPayFrequency, and each write has an overload that runs on a caller-supplied SqlConnection and
 * SqlTransaction.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using BELNETIX;
namespace CALDATIX
{
    /// <summary>
    /// No fields are declared, so one instance can serve any number of calls with nothing carried
    /// over between them.
    /// </summary>
    public class clsLastYearPay
    {
        /// <summary>
        /// Loads the row keyed by vintPK into the caller's table through SelectRow, passing the
        /// table by ref so the DAL may fill or replace it.
        /// </summary>
        public bool GetLastYearPayRow(int vintPK, ref dstLastYearPay.tblLastYearPayDataTable rdtLastYearPay)
        {
            bool blnRetValue = true;
            clsDALLastYearPay objclsDALLastYearPay = new clsDALLastYearPay();
            try
            {
                blnRetValue = objclsDALLastYearPay.SelectRow(vintPK, ref rdtLastYearPay);
            }
            catch (SqlException SQLError)
            {
                // Errors are thrown on instead of being turned into false, so callers need their
                // own try/catch; every method in the class follows this pattern.
                blnRetValue = false;
                throw SQLError;
            }
            catch (Exception err)
            {
                blnRetValue = false;
                throw err;
            }
            return blnRetValue;
        }
        /// <summary>
        /// Returns the DAL's SelectRows result in the caller's table; no filter is added at this
        /// layer.
        /// </summary>
        public bool GetLastYearPayRows(ref dstLastYearPay.tblLastYearPayDataTable rdtLastYearPay)
        {
            bool blnRetValue = true;
            clsDALLastYearPay objclsDALLastYearPay = new clsDALLastYearPay();
            try
            {
                blnRetValue = objclsDALLastYearPay.SelectRows(ref rdtLastYearPay);
            }
            catch (SqlException SQLError)
            {
                blnRetValue = false;
                throw SQLError;
            }
            catch (Exception err)
            {
                blnRetValue = false;
                throw err;
            }
            return blnRetValue;
        }
        /// <summary>
        /// Deletes by primary key through DeleteRow; no validation or check on vintPK happens
        /// first, so 0 or a negative key goes straight to the DAL.
        /// </summary>
        public bool DeleteLastYearPayRow(int vintPK)
        {
            bool blnRetValue = true;
            clsDALLastYearPay objclsDALLastYearPay = new clsDALLastYearPay();
            try
            {
                blnRetValue = objclsDALLastYearPay.DeleteRow(vintPK);
            }
            catch (SqlException SQLError)
            {
                blnRetValue = false;
                throw SQLError;
            }
            catch (Exception err)
            {
                blnRetValue = false;
                throw err;
            }
            return blnRetValue;
        }
        /// <summary>
        /// Removes all rows that the DAL's DeleteRows covers in a single call, with no key, filter
        /// or confirmation step.
        /// </summary>
        public bool DeleteLastYearPayRows()
        {
            bool blnRetValue = true;
            clsDALLastYearPay objclsDALLastYearPay = new clsDALLastYearPay();
            try
            {
                blnRetValue = objclsDALLastYearPay.DeleteRows();
            }
            catch (SqlException SQLError)
            {
                blnRetValue = false;
                throw SQLError;
            }
            catch (Exception err)
            {
                blnRetValue = false;
                throw err;
            }
            return blnRetValue;
        }
        /// <summary>
        /// The insert is gated on ValidateLastYearPay: when it returns false, the DAL is not
        /// called, rintPKRowJustInserted is left as passed in, and false is returned with
        /// rlsBLLMessage as the validator left it.
        /// </summary>
        public bool InsertRow(dstLastYearPay.tblLastYearPayRow vdrLastYearPay, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetValue = true;
            clsDALLastYearPay objclsDALLastYearPay = new clsDALLastYearPay();
            clsLastYearPayValidate objclsLastYearPayValidate = new clsLastYearPayValidate();
            try
            {
                if (objclsLastYearPayValidate.ValidateLastYearPay(vdrLastYearPay, ref rlsBLLMessage))
                {
                    // The key argument goes by ref to the DAL insert, the only place on this path
                    // that can set the new row's key for the caller.
                    blnRetValue = objclsDALLastYearPay.InsertRow(vdrLastYearPay, ref rintPKRowJustInserted);
                }
                else
                {
                    blnRetValue = false;
                }
            }
            catch (SqlException SQLError)
            {
                blnRetValue = false;
                throw SQLError;
            }
            catch (Exception err)
            {
                blnRetValue = false;
                throw err;
            }
            return blnRetValue;
        }
        /// <summary>
        /// Same gate as the insert above, but the write uses the caller's connection and
        /// transaction; commit and rollback are left to the caller, since this method does neither.
        /// </summary>
        public bool InsertRow(dstLastYearPay.tblLastYearPayRow vdrLastYearPay, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRetValue = true;
            clsDALLastYearPay objclsDALLastYearPay = new clsDALLastYearPay();
            clsLastYearPayValidate objclsLastYearPayValidate = new clsLastYearPayValidate();
            try
            {
                if (objclsLastYearPayValidate.ValidateLastYearPay(vdrLastYearPay, ref rlsBLLMessage))
                {
                    blnRetValue = objclsDALLastYearPay.InsertRow(vdrLastYearPay, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRetValue = false;
                }
            }
            catch (SqlException SQLError)
            {
                blnRetValue = false;
                throw SQLError;
            }
            catch (Exception err)
            {
                blnRetValue = false;
                throw err;
            }
            return blnRetValue;
        }
        /// <summary>
        /// Validates, then updates through the DAL's single-argument UpdateRow; a failed validation
        /// returns false without touching the database.
        /// </summary>
        public bool UpdateRow(dstLastYearPay.tblLastYearPayRow vdrLastYearPay, ref List<clsBLLMessage> rlsBLLMessage)
        {

            bool blnRetValue = true;
            clsDALLastYearPay objclsDALLastYearPay = new clsDALLastYearPay();
            clsLastYearPayValidate objclsLastYearPayValidate = new clsLastYearPayValidate();
            try
            {
                if (objclsLastYearPayValidate.ValidateLastYearPay(vdrLastYearPay, ref rlsBLLMessage))
                {
                    blnRetValue = objclsDALLastYearPay.UpdateRow(vdrLastYearPay);
                }
                else
                {
                    blnRetValue = false;
                }
            }
            catch (SqlException SQLError)
            {
                blnRetValue = false;
                throw SQLError;
            }
            catch (Exception err)
            {
                blnRetValue = false;
                throw err;
            }
            return blnRetValue;
        }
        /// <summary>
        /// Transactional update: validation runs before anything is sent on rcnn and rtrn, so a
        /// rejected row adds no command to the caller's transaction.
        /// </summary>
        public bool UpdateRow(dstLastYearPay.tblLastYearPayRow vdrLastYearPay, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {

            bool blnRetValue = true;
            clsDALLastYearPay objclsDALLastYearPay = new clsDALLastYearPay();
            clsLastYearPayValidate objclsLastYearPayValidate = new clsLastYearPayValidate();
            try
            {
                if (objclsLastYearPayValidate.ValidateLastYearPay(vdrLastYearPay, ref rlsBLLMessage))
                {
                    blnRetValue = objclsDALLastYearPay.UpdateRow(vdrLastYearPay, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRetValue = false;
                }
            }
            catch (SqlException SQLError)
            {
                blnRetValue = false;
                throw SQLError;
            }
            catch (Exception err)
            {
                blnRetValue = false;
                throw err;
            }
            return blnRetValue;
        }

        /// <summary>
        /// Routes through this class's own UpdateRow and InsertRow, not the DAL, so every save
        /// passes through ValidateLastYearPay. A row with an lngPKLastYearPay of 7 is updated; a
        /// row with 0 or less is inserted, and the insert is where a new key can come back through
        /// rintPKRowJustInserted.
        /// </summary>
        public bool SaveRow(dstLastYearPay.tblLastYearPayRow vdrLastYearPay, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetValue = true;
            clsDALLastYearPay objclsDALLastYearPay = new clsDALLastYearPay();
            try
            {
                if (vdrLastYearPay.lngPKLastYearPay > 0)
                {
                    // Validation messages, if any, are added to rlsBLLMessage on this path as on
                    // the insert path.
                    blnRetValue = UpdateRow(vdrLastYearPay, ref rlsBLLMessage);
                }
                else
                {
                    // Only this insert path hands on rintPKRowJustInserted; after an update it
                    // still holds the caller's value.
                    blnRetValue = InsertRow(vdrLastYearPay, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }
            }
            catch (SqlException SQLError)
            {
                blnRetValue = false;
                throw SQLError;
            }
            catch (Exception err)
            {
                blnRetValue = false;
                throw err;
            }
            return blnRetValue;
        }
        /// <summary>
        /// Transactional save with the same key test, calling this class's transactional UpdateRow
        /// or InsertRow, so validation runs first and any write shares the caller's rcnn and rtrn.
        /// </summary>
        public bool SaveRow(dstLastYearPay.tblLastYearPayRow vdrLastYearPay, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRetValue = true;
            clsDALLastYearPay objclsDALLastYearPay = new clsDALLastYearPay();
            try
            {
                if (vdrLastYearPay.lngPKLastYearPay > 0)
                {
                    blnRetValue = UpdateRow(vdrLastYearPay, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRetValue = InsertRow(vdrLastYearPay, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException SQLError)
            {
                blnRetValue = false;
                throw SQLError;
            }
            catch (Exception err)
            {
                blnRetValue = false;
                throw err;
            }
            return blnRetValue;
        }
        /// <summary>
        /// Fills the caller's table with the rows the DAL matches on the Employee foreign key
        /// vintFK, through SelectByFKEmployee.
        /// </summary>
        public bool GetRowsByFKEmployee(int vintFK, ref dstLastYearPay.tblLastYearPayDataTable rdtLastYearPay)
        {
            bool blnRetValue = true;
            clsDALLastYearPay objclsDALLastYearPay = new clsDALLastYearPay();
            try
            {
                blnRetValue = objclsDALLastYearPay.SelectByFKEmployee(vintFK, ref rdtLastYearPay);
            }
            catch (SqlException SQLError)
            {
                blnRetValue = false;
                throw SQLError;
            }
            catch (Exception err)
            {
                blnRetValue = false;
                throw err;
            }
            return blnRetValue;
        }
        /// <summary>
        /// Works like the Employee lookup above, but filters on the LUPayFrequency foreign key.
        /// </summary>
        public bool GetRowsByFKLUPayFrequency(int vintFK, ref dstLastYearPay.tblLastYearPayDataTable rdtLastYearPay)
        {
            bool blnRetValue = true;
            clsDALLastYearPay objclsDALLastYearPay = new clsDALLastYearPay();
            try
            {
                blnRetValue = objclsDALLastYearPay.SelectByFKLUPayFrequency(vintFK, ref rdtLastYearPay);
            }
            catch (SqlException SQLError)
            {
                blnRetValue = false;
                throw SQLError;
            }
            catch (Exception err)
            {
                blnRetValue = false;
                throw err;
            }
            return blnRetValue;
        }
        /// <summary>
        /// Deletes, in one call, all rows the DAL matches on the Employee foreign key; no check on
        /// vintFK is made here.
        /// </summary>
        public bool DeleteRowsByFKEmployee(int vintFK)
        {
            bool blnRetValue = true;
            clsDALLastYearPay objclsDALLastYearPay = new clsDALLastYearPay();
            try
            {
                blnRetValue = objclsDALLastYearPay.DeleteByFKEmployee(vintFK);
            }
            catch (SqlException SQLError)
            {
                blnRetValue = false;
                throw SQLError;
            }
            catch (Exception err)
            {
                blnRetValue = false;
                throw err;
            }
            return blnRetValue;
        }
        /// <summary>
        /// Deletes, in one call, all rows the DAL matches on the LUPayFrequency foreign key;
        /// nothing here checks that vintFK is positive.
        /// </summary>
        public bool DeleteRowsByFKLUPayFrequency(int vintFK)
        {
            bool blnRetValue = true;
            clsDALLastYearPay objclsDALLastYearPay = new clsDALLastYearPay();
            try
            {
                blnRetValue = objclsDALLastYearPay.DeleteByFKLUPayFrequency(vintFK);
            }
            catch (SqlException SQLError)
            {
                blnRetValue = false;
                throw SQLError;
            }
            catch (Exception err)
            {
                blnRetValue = false;
                throw err;
            }
            return blnRetValue;
        }
    }
}
