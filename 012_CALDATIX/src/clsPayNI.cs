using System.Data.SqlClient;
using System.Collections.Generic;
using BELNETIX;
namespace CALDATIX
{
    // Begin Class clsPayNI
    public class clsPayNI
    {
        #region GetRow functions
        // S-1
        #region GetPayNIRow
        // E-1
        public bool GetPayNIRow(int vintPK, ref dstPayNI.tblPayNIDataTable rdtPayNI)
        {
            // The result is true only when the data layer reports success. If the call throws, the
            // exception goes back to the caller rather than coming back as a false return.
            bool fblnResult = true;
            clsDALPayNI ldalPayNI = new clsDALPayNI();
            try
            {
                // Reads the row whose primary key is vintPK into rdtPayNI. Whether that table is
                // cleared first, and what a key with no matching row gives, depend on
                // clsDALPayNI.SelectRow.
                fblnResult = ldalPayNI.SelectRow(vintPK, ref rdtPayNI);
            }
            catch (SqlException SQLex)
            {
                fblnResult = false;
                // The SqlException is rethrown, so callers see database errors as exceptions. The
                // false set just above is never returned on this path.
                throw SQLex;
            }
            catch (System.Exception ex)
            {
                fblnResult = false;
                // Any other exception is also rethrown, so a false return only ever comes from the
                // data layer's own result.
                throw ex;
            }
            return fblnResult;
        }
        #endregion
        #endregion

        #region GetRows functions
        // S-2
        #region GetPayNIRows
        // E-2
        // This function is for the data not being filtered.
        public bool GetPayNIRows(ref dstPayNI.tblPayNIDataTable rdtPayNI)
        {
            bool fblnResult = true;
            clsDALPayNI ldalPayNI = new clsDALPayNI();
            try
            {
                // Unfiltered read of every PayNI row into rdtPayNI; the table can be large.
                fblnResult = ldalPayNI.SelectRows(ref rdtPayNI);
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
        #region DeletePayNIRow
        // E-3
        public bool DeletePayNIRow(int vintPK)
        {
            bool fblnResult = true;
            clsDALPayNI ldalPayNI = new clsDALPayNI();
            try
            {
                // Deletes the single PayNI row with key vintPK. The result for a key that matches
                // no row comes from clsDALPayNI.DeleteRow.
                fblnResult = ldalPayNI.DeleteRow(vintPK);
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
        #region DeletePayNIRows
        // E-4
        public bool DeletePayNIRows()
        {
            bool fblnResult = true;
            clsDALPayNI ldalPayNI = new clsDALPayNI();
            try
            {
                // Deletes every row in the PayNI table with no filter, in its own call outside any
                // caller's transaction.
                fblnResult = ldalPayNI.DeleteRows();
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
        public bool InsertRow(dstPayNI.tblPayNIRow vdrPayNI, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // The validator runs first and the insert runs only if it returns true, so a false
            // result can mean either rejected data or a data layer failure. Check rlsBLLMessage to
            // tell them apart.
            bool fblnResult = true;
            clsDALPayNI ldalPayNI = new clsDALPayNI();
            clsPayNIValidate lclsPayNIValidate = new clsPayNIValidate();
            try
            {
                // Validate data using business rules.
                if (lclsPayNIValidate.ValidatePayNI(vdrPayNI, ref rlsBLLMessage) == true)
                {
                // Insert row into database.
                fblnResult = ldalPayNI.InsertRow(vdrPayNI, ref rintPKRowJustInserted);
                }
                else
                {
                    // Validation failed, so nothing was written and rintPKRowJustInserted keeps
                    // the value it came in with.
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
        public bool InsertRow(dstPayNI.tblPayNIRow vdrPayNI, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Same as the plain insert, but the write uses the caller's connection and
            // transaction. This method never commits or rolls back; that is up to the caller.
            bool fblnResult = true;
            clsDALPayNI ldalPayNI = new clsDALPayNI();
            clsPayNIValidate lclsPayNIValidate = new clsPayNIValidate();
            try
            {
                // Validate data using business rules.
                if (lclsPayNIValidate.ValidatePayNI(vdrPayNI, ref rlsBLLMessage) == true)
                {
                // Insert row into database.
                fblnResult = ldalPayNI.InsertRow(vdrPayNI, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    // A validation failure returns false without touching rtrn. The caller decides
                    // whether to roll back.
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
        public bool UpdateRow(dstPayNI.tblPayNIRow vdrPayNI, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Update version of the validated save. The row is written only if ValidatePayNI
            // returns true.
            bool fblnResult = true;
            clsDALPayNI ldalPayNI = new clsDALPayNI();
            clsPayNIValidate lclsPayNIValidate = new clsPayNIValidate();
            try
            {
                // Validate data using business rules.
                if (lclsPayNIValidate.ValidatePayNI(vdrPayNI, ref rlsBLLMessage) == true)
                {
                // Update row in database.
                fblnResult = ldalPayNI.UpdateRow(vdrPayNI);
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
        public bool UpdateRow(dstPayNI.tblPayNIRow vdrPayNI, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Transactional update. rcnn and rtrn are handed straight to the data layer, which
            // needs them open and active.
            bool fblnResult = true;
            clsDALPayNI ldalPayNI = new clsDALPayNI();
            clsPayNIValidate lclsPayNIValidate = new clsPayNIValidate();
            try
            {
                // Validate data using business rules.
                if (lclsPayNIValidate.ValidatePayNI(vdrPayNI, ref rlsBLLMessage) == true)
                {
                // Update row in database.
                fblnResult = ldalPayNI.UpdateRow(vdrPayNI, ref rcnn, ref rtrn);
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
        public bool SaveRow(dstPayNI.tblPayNIRow vdrPayNI, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Like InsertRow and UpdateRow, SaveRow calls ValidatePayNI first, which fills
            // rlsBLLMessage with any rule messages.
            bool fblnResult = true;
            clsDALPayNI ldalPayNI = new clsDALPayNI();
            clsPayNIValidate lclsPayNIValidate = new clsPayNIValidate();
            try
            {
            // A key above zero means the row already exists, so it is updated. Zero or a negative
            // key means a new row, which is inserted. For example, lngPKPayNI = 0 inserts and
            // lngPKPayNI = 42 updates row 42.
            if (lclsPayNIValidate.ValidatePayNI(vdrPayNI, ref rlsBLLMessage) == false)
            {
                fblnResult = false;
            }
            else if (vdrPayNI.lngPKPayNI > 0)
            {
                // Update row in database.
                fblnResult = ldalPayNI.UpdateRow(vdrPayNI);
            }
            else
            {
                // Insert row into database.
                fblnResult = ldalPayNI.InsertRow(vdrPayNI, ref rintPKRowJustInserted);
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
        public bool SaveRow(dstPayNI.tblPayNIRow vdrPayNI, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Transactional form of SaveRow. It uses the same key test to choose update or insert,
            // and also runs the validator first.
            bool fblnResult = true;
            clsDALPayNI ldalPayNI = new clsDALPayNI();
            clsPayNIValidate lclsPayNIValidate = new clsPayNIValidate();
            try
            {
            // Rows with a key of zero or below are inserted inside rtrn, and the new key comes
            // back through rintPKRowJustInserted.
            if (lclsPayNIValidate.ValidatePayNI(vdrPayNI, ref rlsBLLMessage) == false)
            {
                fblnResult = false;
            }
            else if (vdrPayNI.lngPKPayNI > 0)
            {
                // Update row in database.
                fblnResult = ldalPayNI.UpdateRow(vdrPayNI, ref rcnn, ref rtrn);
            }
            else
            {
                // Insert row into database.
                fblnResult = ldalPayNI.InsertRow(vdrPayNI, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
        #region GetRowsByFKPay
        // E-11
        public bool GetRowsByFKPay(int vintFK, ref dstPayNI.tblPayNIDataTable rdtPayNI)
        {
            bool fblnResult = true;
            clsDALPayNI ldalPayNI = new clsDALPayNI();
            try
            {
                // Fetches the NI rows that belong to one payment, using vintFK as the payment key.
                fblnResult = ldalPayNI.SelectByFKPay(vintFK, ref rdtPayNI);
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

        #region GetRowsByFKLUNICode
        // E-12
        public bool GetRowsByFKLUNICode(int vintFK, ref dstPayNI.tblPayNIDataTable rdtPayNI)
        {
            bool fblnResult = true;
            clsDALPayNI ldalPayNI = new clsDALPayNI();
            try
            {
                // Fetches the NI rows that use the NI code lookup entry vintFK.
                fblnResult = ldalPayNI.SelectByFKLUNICode(vintFK, ref rdtPayNI);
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
        #region DeleteRowsByFKPay
        // E-13
        public bool DeleteRowsByFKPay(int vintFK)
        {
            bool fblnResult = true;
            clsDALPayNI ldalPayNI = new clsDALPayNI();
            try
            {
                // Deletes every NI row for payment vintFK, outside any caller's transaction.
                fblnResult = ldalPayNI.DeleteByFKPay(vintFK);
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

        #region DeleteRowsByFKLUNICode
        // E-14
        public bool DeleteRowsByFKLUNICode(int vintFK)
        {
            bool fblnResult = true;
            clsDALPayNI ldalPayNI = new clsDALPayNI();
            try
            {
                // Deletes every NI row that points to NI code vintFK, across all payments.
                fblnResult = ldalPayNI.DeleteByFKLUNICode(vintFK);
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
    // End Class clsPayNI
}
