/*
 * Business-layer wrapper over clsDALEndOfYearPayAEO that reads, deletes, inserts, updates and
 * saves rows of dstEndOfYearPayAEO.tblEndOfYearPayAEO, with each call returning a bool. Each
 * method builds a fresh DAL object, forwards its arguments and hands back the DAL's result.
 * SqlException and any other exception are caught and thrown again, so a false return comes from
 * the DAL or from validation, never from an error. InsertRow and UpdateRow first run
 * clsEndOfYearPayAEOValidate and touch the database only if it passes, while SaveRow picks update
 * or insert from the row's primary key and calls the DAL directly. Overloads taking a
 * SqlConnection and SqlTransaction let the caller run a write inside its own transaction.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using BELNETIX;
namespace CALDATIX
{
    /// <summary>
    /// Declares no fields, so instances carry no state between calls and every method works only
    /// from its parameters and the DAL object it creates.
    /// </summary>
    public class clsEndOfYearPayAEO
    {
        /// <summary>
        /// Loads the row whose primary key is vintPK into the caller's data table through
        /// SelectRow; the table is passed by ref, so the DAL can fill or replace the caller's
        /// instance.
        /// </summary>
        public bool GetEndOfYearPayAEORow(int vintPK, ref dstEndOfYearPayAEO.tblEndOfYearPayAEODataTable rdtEndOfYearPayAEO)
        {
            bool blnRetValue = true;
            clsDALEndOfYearPayAEO objclsDALEndOfYearPayAEO = new clsDALEndOfYearPayAEO();
            try
            {
                blnRetValue = objclsDALEndOfYearPayAEO.SelectRow(vintPK, ref rdtEndOfYearPayAEO);
            }
            catch (SqlException SQLError)
            {
                // Both catch blocks throw the exception on, so the caller sees the database or
                // other error instead of a false return and needs its own try/catch; the same
                // pattern repeats in every method below.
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
        /// Fills the caller's data table with whatever SelectRows returns; no filter is applied at
        /// this layer.
        /// </summary>
        public bool GetEndOfYearPayAEORows(ref dstEndOfYearPayAEO.tblEndOfYearPayAEODataTable rdtEndOfYearPayAEO)
        {
            bool blnRetValue = true;
            clsDALEndOfYearPayAEO objclsDALEndOfYearPayAEO = new clsDALEndOfYearPayAEO();
            try
            {
                blnRetValue = objclsDALEndOfYearPayAEO.SelectRows(ref rdtEndOfYearPayAEO);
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
        /// Deletes the single row keyed by vintPK through DeleteRow; no check on the key happens
        /// first, so 0 or a negative value goes straight to the DAL.
        /// </summary>
        public bool DeleteEndOfYearPayAEORow(int vintPK)
        {
            bool blnRetValue = true;
            clsDALEndOfYearPayAEO objclsDALEndOfYearPayAEO = new clsDALEndOfYearPayAEO();
            try
            {
                blnRetValue = objclsDALEndOfYearPayAEO.DeleteRow(vintPK);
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
        /// Calls DeleteRows with no key or filter, so every row that delete covers goes in one
        /// call, with no validation or confirmation step in front of it.
        /// </summary>
        public bool DeleteEndOfYearPayAEORows()
        {
            bool blnRetValue = true;
            clsDALEndOfYearPayAEO objclsDALEndOfYearPayAEO = new clsDALEndOfYearPayAEO();
            try
            {
                blnRetValue = objclsDALEndOfYearPayAEO.DeleteRows();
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
        /// Validates first and inserts only on success: if ValidateEndOfYearPayAEO returns false,
        /// the DAL is never called, rintPKRowJustInserted is left as passed in, and false comes
        /// back with rlsBLLMessage as the validator left it.
        /// </summary>
        public bool InsertRow(dstEndOfYearPayAEO.tblEndOfYearPayAEORow vdrEndOfYearPayAEO, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetValue = true;
            clsDALEndOfYearPayAEO objclsDALEndOfYearPayAEO = new clsDALEndOfYearPayAEO();
            clsEndOfYearPayAEOValidate objclsEndOfYearPayAEOValidate = new clsEndOfYearPayAEOValidate();
            try
            {
                if (objclsEndOfYearPayAEOValidate.ValidateEndOfYearPayAEO(vdrEndOfYearPayAEO, ref rlsBLLMessage))
                {
                    // rintPKRowJustInserted goes by ref to the DAL insert, the only place on this
                    // path that can write the new row's key back for the caller.
                    blnRetValue = objclsDALEndOfYearPayAEO.InsertRow(vdrEndOfYearPayAEO, ref rintPKRowJustInserted);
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
        /// Same validate-then-insert flow, but the DAL insert runs on the caller's connection and
        /// transaction; this method neither commits nor rolls back, so finishing or undoing the
        /// transaction stays with the caller.
        /// </summary>
        public bool InsertRow(dstEndOfYearPayAEO.tblEndOfYearPayAEORow vdrEndOfYearPayAEO, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRetValue = true;
            clsDALEndOfYearPayAEO objclsDALEndOfYearPayAEO = new clsDALEndOfYearPayAEO();
            clsEndOfYearPayAEOValidate objclsEndOfYearPayAEOValidate = new clsEndOfYearPayAEOValidate();
            try
            {
                if (objclsEndOfYearPayAEOValidate.ValidateEndOfYearPayAEO(vdrEndOfYearPayAEO, ref rlsBLLMessage))
                {
                    blnRetValue = objclsDALEndOfYearPayAEO.InsertRow(vdrEndOfYearPayAEO, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
        /// Validates the row and, only if that passes, writes it through the DAL UpdateRow, which
        /// receives just the row; a failed validation returns false without touching the database.
        /// </summary>
        public bool UpdateRow(dstEndOfYearPayAEO.tblEndOfYearPayAEORow vdrEndOfYearPayAEO, ref List<clsBLLMessage> rlsBLLMessage)
        {

            bool blnRetValue = true;
            clsDALEndOfYearPayAEO objclsDALEndOfYearPayAEO = new clsDALEndOfYearPayAEO();
            clsEndOfYearPayAEOValidate objclsEndOfYearPayAEOValidate = new clsEndOfYearPayAEOValidate();
            try
            {
                if (objclsEndOfYearPayAEOValidate.ValidateEndOfYearPayAEO(vdrEndOfYearPayAEO, ref rlsBLLMessage))
                {
                    blnRetValue = objclsDALEndOfYearPayAEO.UpdateRow(vdrEndOfYearPayAEO);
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
        /// Transactional counterpart of the UpdateRow above; a validation failure returns false
        /// before any command is sent on rcnn and rtrn, so a rejected row adds nothing to the
        /// caller's transaction.
        /// </summary>
        public bool UpdateRow(dstEndOfYearPayAEO.tblEndOfYearPayAEORow vdrEndOfYearPayAEO, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {

            bool blnRetValue = true;
            clsDALEndOfYearPayAEO objclsDALEndOfYearPayAEO = new clsDALEndOfYearPayAEO();
            clsEndOfYearPayAEOValidate objclsEndOfYearPayAEOValidate = new clsEndOfYearPayAEOValidate();
            try
            {
                if (objclsEndOfYearPayAEOValidate.ValidateEndOfYearPayAEO(vdrEndOfYearPayAEO, ref rlsBLLMessage))
                {
                    blnRetValue = objclsDALEndOfYearPayAEO.UpdateRow(vdrEndOfYearPayAEO, ref rcnn, ref rtrn);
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
        /// Chooses update or insert by the row's key: an lngPKEndOfYearPayAEO of 42 goes to
        /// UpdateRow, while 0 or a negative value goes to InsertRow. Unlike this class's InsertRow
        /// and UpdateRow, it calls the DAL directly, so no validation runs and rlsBLLMessage is
        /// neither read nor changed here.
        /// </summary>
        public bool SaveRow(dstEndOfYearPayAEO.tblEndOfYearPayAEORow vdrEndOfYearPayAEO, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetValue = true;
            clsDALEndOfYearPayAEO objclsDALEndOfYearPayAEO = new clsDALEndOfYearPayAEO();
            try
            {
                if (vdrEndOfYearPayAEO.lngPKEndOfYearPayAEO > 0)
                {
                    // On the update path rintPKRowJustInserted is not passed on, so it keeps
                    // whatever value the caller supplied.
                    blnRetValue = objclsDALEndOfYearPayAEO.UpdateRow(vdrEndOfYearPayAEO);
                }
                else
                {
                    blnRetValue = objclsDALEndOfYearPayAEO.InsertRow(vdrEndOfYearPayAEO, ref rintPKRowJustInserted);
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
        /// Transactional version of SaveRow with the same key test and the same direct DAL calls,
        /// both sent through the caller's rcnn and rtrn without validation.
        /// </summary>
        public bool SaveRow(dstEndOfYearPayAEO.tblEndOfYearPayAEORow vdrEndOfYearPayAEO, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRetValue = true;
            clsDALEndOfYearPayAEO objclsDALEndOfYearPayAEO = new clsDALEndOfYearPayAEO();
            try
            {
                if (vdrEndOfYearPayAEO.lngPKEndOfYearPayAEO > 0)
                {
                    blnRetValue = objclsDALEndOfYearPayAEO.UpdateRow(vdrEndOfYearPayAEO, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRetValue = objclsDALEndOfYearPayAEO.InsertRow(vdrEndOfYearPayAEO, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
        /// Fills the caller's table with the rows the DAL matches on the EmployeeAEO foreign key
        /// vintFK, via SelectByFKEmployeeAEO.
        /// </summary>
        public bool GetRowsByFKEmployeeAEO(int vintFK, ref dstEndOfYearPayAEO.tblEndOfYearPayAEODataTable rdtEndOfYearPayAEO)
        {
            bool blnRetValue = true;
            clsDALEndOfYearPayAEO objclsDALEndOfYearPayAEO = new clsDALEndOfYearPayAEO();
            try
            {
                blnRetValue = objclsDALEndOfYearPayAEO.SelectByFKEmployeeAEO(vintFK, ref rdtEndOfYearPayAEO);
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
        /// Removes, in one call, every row the DAL matches on the EmployeeAEO foreign key vintFK;
        /// nothing here checks that the key is positive.
        /// </summary>
        public bool DeleteRowsByFKEmployeeAEO(int vintFK)
        {
            bool blnRetValue = true;
            clsDALEndOfYearPayAEO objclsDALEndOfYearPayAEO = new clsDALEndOfYearPayAEO();
            try
            {
                blnRetValue = objclsDALEndOfYearPayAEO.DeleteByFKEmployeeAEO(vintFK);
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
