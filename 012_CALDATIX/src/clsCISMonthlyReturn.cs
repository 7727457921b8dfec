/*
 * Gives callers one business-layer entry point for reading, inserting, updating, saving and
 * deleting rows of the CIS monthly return table, and holds no state between calls. Each method
 * builds its own clsDALCISMonthlyReturn, hands the request to it and returns its boolean result.
 * Insert and update first pass the typed row to clsCISMonthlyReturnValidate, and touch the
 * database only when that returns true, so rule messages come back through rlsBLLMessage. SaveRow
 * chooses update or insert from the row's key. Every write has an overload taking a SqlConnection
 * and SqlTransaction, passed by ref to the data layer, so several calls can share one transaction
 * that the caller opens and ends.
 */
using System.Data.SqlClient;
using System.Collections.Generic;
using BELNETIX;
namespace CALDATIX
{
    // Begin Class clsCISMonthlyReturn
    public class clsCISMonthlyReturn
    {
        #region GetRow functions
        // S-1
        #region GetCISMonthlyReturnRow
        // E-1
        public bool GetCISMonthlyReturnRow(int vintPK, ref dstCISMonthlyReturn.tblCISMonthlyReturnDataTable rdtCISMonthlyReturn)
        {
            // Starts true and is replaced by whatever SelectRow returns; the method adds no result
            // logic of its own beyond the catch blocks.
            bool fblnResult = true;
            // The class has no fields, so every call makes its own data-layer object and nothing
            // carries over from one call to the next.
            clsDALCISMonthlyReturn ldalCISMonthlyReturn = new clsDALCISMonthlyReturn();
            try
            {
                // The table is passed by ref, so SelectRow may fill the caller's table or swap in
                // a different table object, and the caller sees either.
                fblnResult = ldalCISMonthlyReturn.SelectRow(vintPK, ref rdtCISMonthlyReturn);
            }
            catch (SqlException SQLex)
            {
                // Database errors are not turned into a false return: the exception is rethrown,
                // so callers must handle exceptions as well as checking the result.
                fblnResult = false;
                throw SQLex;
            }
            catch (System.Exception ex)
            {
                fblnResult = false;
                throw ex;
            }
            return fblnResult;
        }
        #endregion
        #endregion

        #region GetRows functions
        // S-2
        #region GetCISMonthlyReturnRows
        // E-2
        // This function is for the data not being filtered.
        public bool GetCISMonthlyReturnRows(ref dstCISMonthlyReturn.tblCISMonthlyReturnDataTable rdtCISMonthlyReturn)
        {
            // Same shape as GetCISMonthlyReturnRow but with no key, so the caller's table is
            // handed over for the unfiltered set.
            bool fblnResult = true;
            clsDALCISMonthlyReturn ldalCISMonthlyReturn = new clsDALCISMonthlyReturn();
            try
            {
                // SelectRows takes no key or filter argument; use GetRowsByFKCompany to fetch only
                // one company's rows.
                fblnResult = ldalCISMonthlyReturn.SelectRows(ref rdtCISMonthlyReturn);
            }
            catch (SqlException SQLex)
            {
                fblnResult = false;
                throw SQLex;
            }
            catch (System.Exception ex)
            {
                fblnResult = false;
                throw ex;
            }
            return fblnResult;
        }
        #endregion
        #endregion

        #region DeleteRow function
        // S-3
        #region DeleteCISMonthlyReturnRow
        // E-3
        public bool DeleteCISMonthlyReturnRow(int vintPK)
        {
            // Deletion by key goes straight to the data layer with no validator and no check on
            // vintPK, so a zero or negative key is passed on as it is.
            bool fblnResult = true;
            clsDALCISMonthlyReturn ldalCISMonthlyReturn = new clsDALCISMonthlyReturn();
            try
            {
                fblnResult = ldalCISMonthlyReturn.DeleteRow(vintPK);
            }
            catch (SqlException SQLex)
            {
                fblnResult = false;
                throw SQLex;
            }
            catch (System.Exception ex)
            {
                fblnResult = false;
                throw ex;
            }
            return fblnResult;
        }
        #endregion
        #endregion

        #region DeleteRows function
        // S-4
        #region DeleteCISMonthlyReturnRows
        // E-4
        public bool DeleteCISMonthlyReturnRows()
        {
            bool fblnResult = true;
            clsDALCISMonthlyReturn ldalCISMonthlyReturn = new clsDALCISMonthlyReturn();
            try
            {
                // DeleteRows takes no key or filter argument; DeleteRowsByFKCompany is the form
                // limited to one foreign key value.
                fblnResult = ldalCISMonthlyReturn.DeleteRows();
            }
            catch (SqlException SQLex)
            {
                fblnResult = false;
                throw SQLex;
            }
            catch (System.Exception ex)
            {
                fblnResult = false;
                throw ex;
            }
            return fblnResult;
        }
        #endregion
        #endregion

        #region InsertRow functions
        // S-5
        #region InsertRow
        // E-5
        // This function is for use when you are not using Transactions. You would use this 98% of the time.
        public bool InsertRow(dstCISMonthlyReturn.tblCISMonthlyReturnRow vdrCISMonthlyReturn, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // The order of steps is validate, then insert; rintPKRowJustInserted is only handed to
            // the data layer once validation has passed.
            bool fblnResult = true;
            clsDALCISMonthlyReturn ldalCISMonthlyReturn = new clsDALCISMonthlyReturn();
            // The validator runs before any database call, so a row that fails it never reaches
            // InsertRow and rintPKRowJustInserted keeps the value the caller set.
            clsCISMonthlyReturnValidate lclsCISMonthlyReturnValidate = new clsCISMonthlyReturnValidate();
            try
            {
                // Validate data using business rules.
                if (lclsCISMonthlyReturnValidate.ValidateCISMonthlyReturn(vdrCISMonthlyReturn, ref rlsBLLMessage) == true)
                {
                // Insert row into database.
                fblnResult = ldalCISMonthlyReturn.InsertRow(vdrCISMonthlyReturn, ref rintPKRowJustInserted);
                }
                else
                {
                    // A validation failure gives false without an exception; the caller can read
                    // rlsBLLMessage for whatever messages the validator added.
                    fblnResult = false;
                }
            }
            catch (SqlException SQLex)
            {
                fblnResult = false;
                throw SQLex;
            }
            catch (System.Exception ex)
            {
                fblnResult = false;
                throw ex;
            }
            return fblnResult;
        }
        #endregion

        #region InsertTransactionRow
        // E-6
        // This function is for use when you are using Transactions. How often would you use this? Very rarely.
        // This function is significantly different to the non-transactional version because it passes in a Conn and Trans.
        public bool InsertRow(dstCISMonthlyReturn.tblCISMonthlyReturnRow vdrCISMonthlyReturn, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // The connection and transaction are only passed through by ref. This method neither
            // opens, commits nor rolls back, so after a false or an exception the caller decides
            // the transaction's outcome.
            bool fblnResult = true;
            clsDALCISMonthlyReturn ldalCISMonthlyReturn = new clsDALCISMonthlyReturn();
            clsCISMonthlyReturnValidate lclsCISMonthlyReturnValidate = new clsCISMonthlyReturnValidate();
            try
            {
                // Validate data using business rules.
                if (lclsCISMonthlyReturnValidate.ValidateCISMonthlyReturn(vdrCISMonthlyReturn, ref rlsBLLMessage) == true)
                {
                // Insert row into database.
                fblnResult = ldalCISMonthlyReturn.InsertRow(vdrCISMonthlyReturn, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    // No database call is made on this branch, so a validation failure leaves the
                    // caller's transaction exactly as it was.
                    fblnResult = false;
                }
            }
            catch (SqlException SQLex)
            {
                fblnResult = false;
                throw SQLex;
            }
            catch (System.Exception ex)
            {
                fblnResult = false;
                throw ex;
            }
            return fblnResult;
        }
        #endregion
        #endregion

        #region UpdateRow functions
        // S-7
        #region UpdateRow
        // E-7
        // This function is for use when you are not using Transactions. You would use this 98% of the time.
        public bool UpdateRow(dstCISMonthlyReturn.tblCISMonthlyReturnRow vdrCISMonthlyReturn, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // There is no key parameter on update: the row to change is identified by the key
            // already held in vdrCISMonthlyReturn.
            bool fblnResult = true;
            clsDALCISMonthlyReturn ldalCISMonthlyReturn = new clsDALCISMonthlyReturn();
            clsCISMonthlyReturnValidate lclsCISMonthlyReturnValidate = new clsCISMonthlyReturnValidate();
            try
            {
                // Validate data using business rules.
                if (lclsCISMonthlyReturnValidate.ValidateCISMonthlyReturn(vdrCISMonthlyReturn, ref rlsBLLMessage) == true)
                {
                // Update row in database.
                fblnResult = ldalCISMonthlyReturn.UpdateRow(vdrCISMonthlyReturn);
                }
                else
                {
                    // As with insert, false here means the validator rejected the row, and nothing
                    // was sent to the database.
                    fblnResult = false;
                }
            }
            catch (SqlException SQLex)
            {
                fblnResult = false;
                throw SQLex;
            }
            catch (System.Exception ex)
            {
                fblnResult = false;
                throw ex;
            }
            return fblnResult;
        }
        #endregion

        #region UpdateTransactionRow
        // E-8
        // This function is for use when you are using Transactions. How often would you use this? Very rarely.
        // This function is significantly different to the non-transactional version because it passes in a Conn and Trans.
        public bool UpdateRow(dstCISMonthlyReturn.tblCISMonthlyReturnRow vdrCISMonthlyReturn, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Transactional update: it validates the same way, then sends the row through the
            // caller's connection and transaction, which stay open and uncommitted on return.
            bool fblnResult = true;
            clsDALCISMonthlyReturn ldalCISMonthlyReturn = new clsDALCISMonthlyReturn();
            clsCISMonthlyReturnValidate lclsCISMonthlyReturnValidate = new clsCISMonthlyReturnValidate();
            try
            {
                // Validate data using business rules.
                if (lclsCISMonthlyReturnValidate.ValidateCISMonthlyReturn(vdrCISMonthlyReturn, ref rlsBLLMessage) == true)
                {
                // Update row in database.
                fblnResult = ldalCISMonthlyReturn.UpdateRow(vdrCISMonthlyReturn, ref rcnn, ref rtrn);
                }
                else
                {
                    fblnResult = false;
                }
            }
            catch (SqlException SQLex)
            {
                fblnResult = false;
                throw SQLex;
            }
            catch (System.Exception ex)
            {
                fblnResult = false;
                throw ex;
            }
            return fblnResult;
        }
        #endregion
        #endregion

        #region SaveRow functions
        // S-9
        #region SaveRow
        // E-9
        // This function is for use when you are not using Transactions. You would use this 98% of the time.
        public bool SaveRow(dstCISMonthlyReturn.tblCISMonthlyReturnRow vdrCISMonthlyReturn, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // SaveRow decides between update and insert itself, so callers can pass either a new
            // row or a loaded one.
            bool fblnResult = true;
            clsDALCISMonthlyReturn ldalCISMonthlyReturn = new clsDALCISMonthlyReturn();
            // No validator object is made here, so neither branch consults the business rules, and
            // rlsBLLMessage is neither read nor written.
            try
            {
            // A key above zero means an existing row, so it is updated; zero or negative means
            // insert. For example, a new row with key 0 is inserted and its new key comes back in
            // rintPKRowJustInserted, while a row loaded with key 57 is updated and
            // rintPKRowJustInserted keeps the caller's value.
            if (vdrCISMonthlyReturn.lngPKCISMonthlyReturn > 0)
            {
                // Update row in database.
                fblnResult = ldalCISMonthlyReturn.UpdateRow(vdrCISMonthlyReturn);
            }
            else
            {
                // Insert row into database.
                fblnResult = ldalCISMonthlyReturn.InsertRow(vdrCISMonthlyReturn, ref rintPKRowJustInserted);
            };
            }
            catch (SqlException SQLex)
            {
                fblnResult = false;
                throw SQLex;
            }
            catch (System.Exception ex)
            {
                fblnResult = false;
                throw ex;
            }
            return fblnResult;
        }
        #endregion

        #region SaveTransactionRow
        // E-10
        // This function is for use when you are using Transactions. How often would you use this? Very rarely.
        // This function is significantly different to the non-transactional version because it passes in a Conn and Trans.
        public bool SaveRow(dstCISMonthlyReturn.tblCISMonthlyReturnRow vdrCISMonthlyReturn, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Transactional save, using the same key rule as the plain SaveRow and also skipping
            // validation; the caller still owns the commit or rollback.
            bool fblnResult = true;
            clsDALCISMonthlyReturn ldalCISMonthlyReturn = new clsDALCISMonthlyReturn();
            try
            {
            // Whichever branch is taken receives the same connection and transaction, so an insert
            // and later updates made through this method can all be undone together by the caller.
            if (vdrCISMonthlyReturn.lngPKCISMonthlyReturn > 0)
            {
                // Update row in database.
                fblnResult = ldalCISMonthlyReturn.UpdateRow(vdrCISMonthlyReturn, ref rcnn, ref rtrn);
            }
            else
            {
                // Insert row into database.
                fblnResult = ldalCISMonthlyReturn.InsertRow(vdrCISMonthlyReturn, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
            };
            }
            catch (SqlException SQLex)
            {
                fblnResult = false;
                throw SQLex;
            }
            catch (System.Exception ex)
            {
                fblnResult = false;
                throw ex;
            }
            return fblnResult;
        }
        #endregion
        #endregion

        #region Foreign Getters

        // S-11
        #region GetRowsByFKCompany
        // E-11
        public bool GetRowsByFKCompany(int vintFK, ref dstCISMonthlyReturn.tblCISMonthlyReturnDataTable rdtCISMonthlyReturn)
        {
            // Returns the rows whose company foreign key equals vintFK, filling the caller's table
            // through the ref parameter.
            bool fblnResult = true;
            clsDALCISMonthlyReturn ldalCISMonthlyReturn = new clsDALCISMonthlyReturn();
            try
            {
                // A key with no matching rows is handled entirely by SelectByFKCompany; this
                // method only passes back its boolean.
                fblnResult = ldalCISMonthlyReturn.SelectByFKCompany(vintFK, ref rdtCISMonthlyReturn);
            }
            catch (SqlException SQLex)
            {
                fblnResult = false;
                throw SQLex;
            }
            catch (System.Exception ex)
            {
                fblnResult = false;
                throw ex;
            }
            return fblnResult;
        }
        #endregion
        #endregion


        #region Foreign DeleteRows

        // S-14
        #region DeleteRowsByFKCompany
        // E-13
        public bool DeleteRowsByFKCompany(int vintFK)
        {
            // Removes every row linked to company key vintFK in one data-layer call; only a
            // boolean comes back, with no count of rows deleted.
            bool fblnResult = true;
            clsDALCISMonthlyReturn ldalCISMonthlyReturn = new clsDALCISMonthlyReturn();
            try
            {
                // No validator and no transaction overload exist for this delete, so it always
                // runs on the data layer's own connection.
                fblnResult = ldalCISMonthlyReturn.DeleteByFKCompany(vintFK);
            }
            catch (SqlException SQLex)
            {
                fblnResult = false;
                throw SQLex;
            }
            catch (System.Exception ex)
            {
                fblnResult = false;
                throw ex;
            }
            return fblnResult;
        }
        #endregion
        #endregion
    }
    // End Class clsCISMonthlyReturn
}
