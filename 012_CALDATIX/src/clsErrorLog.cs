using System.Data.SqlClient;
using System.Collections.Generic;
using BELNETIX;
namespace CALDATIX
{
    // Begin Class clsErrorLog
    public class clsErrorLog
    {
        #region GetRow functions
        // S-1
        #region GetErrorLogRow
        // E-1
        public bool GetErrorLogRow(int vintPK, ref dstErrorLog.tblErrorLogDataTable rdtErrorLog)
        {
            // The result is true only when the data layer reports success. Exceptions are rethrown
            // rather than turned into a false return.
            bool fblnResult = true;
            clsDALErrorLog ldalErrorLog = new clsDALErrorLog();
            try
            {
                // Reads the error log row with key vintPK into rdtErrorLog.
                fblnResult = ldalErrorLog.SelectRow(vintPK, ref rdtErrorLog);
            }
            catch (SqlException SQLex)
            {
                fblnResult = false;
                // Database errors go back to the caller as exceptions, so the false set above is
                // never returned on this path.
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
        #region GetErrorLogRows
        // E-2
        // This function is for the data not being filtered.
        public bool GetErrorLogRows(ref dstErrorLog.tblErrorLogDataTable rdtErrorLog)
        {
            bool fblnResult = true;
            clsDALErrorLog ldalErrorLog = new clsDALErrorLog();
            try
            {
                // Unfiltered read of the whole error log, which grows with every logged entry.
                fblnResult = ldalErrorLog.SelectRows(ref rdtErrorLog);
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
        #region DeleteErrorLogRow
        // E-3
        public bool DeleteErrorLogRow(int vintPK)
        {
            bool fblnResult = true;
            clsDALErrorLog ldalErrorLog = new clsDALErrorLog();
            try
            {
                // Removes the single error log entry with key vintPK.
                fblnResult = ldalErrorLog.DeleteRow(vintPK);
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
        #region DeleteErrorLogRows
        // E-4
        public bool DeleteErrorLogRows()
        {
            bool fblnResult = true;
            clsDALErrorLog ldalErrorLog = new clsDALErrorLog();
            try
            {
                // Clears the whole error log table with no filter, outside any transaction.
                fblnResult = ldalErrorLog.DeleteRows();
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
        public bool InsertRow(dstErrorLog.tblErrorLogRow vdrErrorLog, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // The insert runs only after ValidateErrorLog returns true. A false result can mean
            // rejected data or a data layer failure, and rlsBLLMessage tells which.
            bool fblnResult = true;
            clsDALErrorLog ldalErrorLog = new clsDALErrorLog();
            clsErrorLogValidate lclsErrorLogValidate = new clsErrorLogValidate();
            try
            {
                // Validate data using business rules.
                if (lclsErrorLogValidate.ValidateErrorLog(vdrErrorLog, ref rlsBLLMessage) == true)
                {
                    // Insert row into database.
                    fblnResult = ldalErrorLog.InsertRow(vdrErrorLog, ref rintPKRowJustInserted);
                }
                else
                {
                    // Nothing was written, so rintPKRowJustInserted is left unchanged.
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
        public bool InsertRow(dstErrorLog.tblErrorLogRow vdrErrorLog, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Transactional insert. The caller owns rcnn and rtrn, including commit or rollback.
            bool fblnResult = true;
            clsDALErrorLog ldalErrorLog = new clsDALErrorLog();
            clsErrorLogValidate lclsErrorLogValidate = new clsErrorLogValidate();
            try
            {
                // Validate data using business rules.
                if (lclsErrorLogValidate.ValidateErrorLog(vdrErrorLog, ref rlsBLLMessage) == true)
                {
                    // Insert row into database.
                    fblnResult = ldalErrorLog.InsertRow(vdrErrorLog, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    // A validation failure leaves the caller's transaction untouched.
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
        public bool UpdateRow(dstErrorLog.tblErrorLogRow vdrErrorLog, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Validated update. The row is written only when ValidateErrorLog passes.
            bool fblnResult = true;
            clsDALErrorLog ldalErrorLog = new clsDALErrorLog();
            clsErrorLogValidate lclsErrorLogValidate = new clsErrorLogValidate();
            try
            {
                // Validate data using business rules.
                if (lclsErrorLogValidate.ValidateErrorLog(vdrErrorLog, ref rlsBLLMessage) == true)
                {
                    // Update row in database.
                    fblnResult = ldalErrorLog.UpdateRow(vdrErrorLog);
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

        #region UpdateTransactionRow
        // E-8
        // This function is for use when you are using Transactions. How often would you use this? Very rarely.
        // This function is significantly different to the non-transactional version because it passes in a Conn and Trans.
        public bool UpdateRow(dstErrorLog.tblErrorLogRow vdrErrorLog, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Transactional update through the caller's open connection and active transaction.
            bool fblnResult = true;
            clsDALErrorLog ldalErrorLog = new clsDALErrorLog();
            clsErrorLogValidate lclsErrorLogValidate = new clsErrorLogValidate();
            try
            {
                // Validate data using business rules.
                if (lclsErrorLogValidate.ValidateErrorLog(vdrErrorLog, ref rlsBLLMessage) == true)
                {
                    // Update row in database.
                    fblnResult = ldalErrorLog.UpdateRow(vdrErrorLog, ref rcnn, ref rtrn);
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
        public bool SaveRow(dstErrorLog.tblErrorLogRow vdrErrorLog, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // SaveRow skips ValidateErrorLog. rlsBLLMessage is accepted but unused here.
            bool fblnResult = true;
            clsDALErrorLog ldalErrorLog = new clsDALErrorLog();
            try
            {
                // A key above zero updates the existing entry, and zero or below inserts a new
                // one. For example, lngPKErrorLog = 0 inserts and lngPKErrorLog = 7 updates entry
                // 7.
                if (vdrErrorLog.lngPKErrorLog > 0)
                {
                    // Update row in database.
                    fblnResult = ldalErrorLog.UpdateRow(vdrErrorLog);
                }
                else
                {
                    // Insert row into database.
                    fblnResult = ldalErrorLog.InsertRow(vdrErrorLog, ref rintPKRowJustInserted);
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
        public bool SaveRow(dstErrorLog.tblErrorLogRow vdrErrorLog, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Transactional save that uses the same key test and also skips validation.
            bool fblnResult = true;
            clsDALErrorLog ldalErrorLog = new clsDALErrorLog();
            try
            {
                // Both branches run inside rtrn, so nothing is permanent until the caller commits.
                if (vdrErrorLog.lngPKErrorLog > 0)
                {
                    // Update row in database.
                    fblnResult = ldalErrorLog.UpdateRow(vdrErrorLog, ref rcnn, ref rtrn);
                }
                else
                {
                    // Insert row into database.
                    fblnResult = ldalErrorLog.InsertRow(vdrErrorLog, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
    }
    // End Class clsErrorLog
}
