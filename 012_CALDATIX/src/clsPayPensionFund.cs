/*
 * Relays tblPayPensionFund reads, deletes and writes from callers to clsDALPayPensionFund and
 * returns the DAL's bool for each. Lookups and deletes come in three shapes: one row by primary
 * key, the whole table, or all rows matching one of five foreign keys. InsertRow and UpdateRow ask
 * clsPayPensionFundValidate first and touch the database only on a true result, while SaveRow goes
 * by lngPKPayPensionFund alone and skips that check. Every write has a second overload taking a
 * SqlConnection and SqlTransaction, which this class passes on but never opens, commits or closes.
 * There are no fields, so each call builds its own DAL object and shares nothing with the others.
 */
using System.Collections.Generic;
using System.Data.SqlClient;

using BELNETIX;

namespace CALDATIX
{
    /// <summary>
    /// Results come back in two ways. Validation failures and anything the DAL reports as false
    /// come back as the bool return. Errors come back as thrown exceptions, since each catch
    /// rethrows what it caught.
    /// </summary>
    public class clsPayPensionFund
    {
        #region GET Rows

        /// <summary>
        /// Get tblPayPensionFund row from database using DAL
        /// </summary>
        /// <param name="vintPK">Primary key</param>
        /// <param name="rdtPayPensionFund">Returns row from table tblPayPensionFund</param>
        public bool GetPayPensionFundRow(int vintPK, ref dstPayPensionFund.tblPayPensionFundDataTable rdtPayPensionFund)
        {
            bool blnRetVal = true;

            // One DAL object is built per call, before the try; none outlives the method, so
            // nothing carries over between calls.
            clsDALPayPensionFund objDALPayPensionFund = new clsDALPayPensionFund();

            try
            {
                // The ref argument is handed on as out, so on success the caller's variable points
                // at whichever table the DAL assigned. The table originally passed in is ignored.
                blnRetVal = objDALPayPensionFund.SelectRow(vintPK, out rdtPayPensionFund);
            }
            catch (SqlException exc)
            {
                blnRetVal = false;
                // Rethrowing keeps database failures as exceptions for the caller; they are not
                // converted into a false return.
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }

            // This is true only when SelectRow returned true; this layer adds no row-count check
            // of its own.
            return blnRetVal;
        }


        /// <summary>
        /// Get tblPayPensionFund rows from database using DAL
        /// </summary>
        /// <param name="rdtPayPensionFund">Returns rows from table tblPayPensionFund</param>
        public bool GetPayPensionFundRows(ref dstPayPensionFund.tblPayPensionFundDataTable rdtPayPensionFund)
        {
            bool blnRetVal = true;

            clsDALPayPensionFund objDALPayPensionFund = new clsDALPayPensionFund();

            try
            {
                // The whole table is loaded through the same out replacement. There is no paging
                // or filter at this level, so the result size depends entirely on the DAL.
                blnRetVal = objDALPayPensionFund.SelectRows(out rdtPayPensionFund);
            }
            catch (SqlException exc)
            {
                blnRetVal = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }

            return blnRetVal;
        }

        #endregion GET Rows

        #region DELETE Rows

        /// <summary>
        /// Delete row in tblPayPensionFund using DAL
        /// </summary>
        /// <param name="vintPK">Primary key</param>
        public bool DeletePayPensionFundRow(int vintPK)
        {
            bool blnRetVal = true;

            clsDALPayPensionFund objDALPayPensionFund = new clsDALPayPensionFund();

            try
            {
                // vintPK is not range-checked, and no rows that reference this one are removed
                // here; any such handling sits in the DAL or the database.
                blnRetVal = objDALPayPensionFund.DeleteRow(vintPK);
            }
            catch (SqlException exc)
            {
                blnRetVal = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }

            return blnRetVal;
        }


        /// <summary>
        /// Delete rows in tblPayPensionFund using DAL
        /// </summary>
        public bool DeletePayPensionFundRows()
        {
            bool blnRetVal = true;

            clsDALPayPensionFund objDALPayPensionFund = new clsDALPayPensionFund();

            try
            {
                // No argument narrows this delete. What it removes is decided entirely inside the
                // DAL, and no validation or confirmation happens first.
                blnRetVal = objDALPayPensionFund.DeleteRows();
            }
            catch (SqlException exc)
            {
                blnRetVal = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }

            return blnRetVal;
        }

        #endregion DELETE Rows
        
        #region INSERT, UPDATE rows

        /// <summary>
        /// Validation gates the insert. On a false verdict the DAL is skipped and false is
        /// returned. rintPKRowJustInserted keeps the caller's value, and rlsBLLMessage holds
        /// whatever the validator left in it.
        /// </summary>
        public bool InsertRow(dstPayPensionFund.tblPayPensionFundRow vdrPayPensionFund, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetVal = true;

            clsDALPayPensionFund objDALPayPensionFund = new clsDALPayPensionFund();
            clsPayPensionFundValidate objPayPensionFundValidate = new clsPayPensionFundValidate();

            try
            {
                // The message list is passed by ref, so the validator works on the caller's own
                // list and could also replace it.
                if (objPayPensionFundValidate.ValidatePayPensionFund(vdrPayPensionFund, ref rlsBLLMessage))
                {
                    // Only this path writes rintPKRowJustInserted; the out argument replaces the
                    // caller's value with the one the DAL assigns.
                    blnRetVal = objDALPayPensionFund.InsertRow(vdrPayPensionFund, out rintPKRowJustInserted);
                }
                else
                {
                    // A validation failure is not an exception, so a caller that only catches
                    // exceptions would not notice it; the bool has to be checked.
                    blnRetVal = false;
                }

            }
            catch (SqlException exc)
            {
                blnRetVal = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }

            return blnRetVal;
        }


        /// <summary>
        /// This is the transactional insert. The DAL runs on the rcnn and rtrn the caller supplies,
        /// and the caller alone commits, rolls back and disposes them. When validation fails
        /// neither object is used at all.
        /// </summary>
        public bool InsertRow(dstPayPensionFund.tblPayPensionFundRow vdrPayPensionFund, 
                                    ref int rintPKRowJustInserted, 
                                    ref List<clsBLLMessage> rlsBLLMessage, 
                                    ref SqlConnection rcnn, 
                                    ref SqlTransaction rtrn)
        {
            bool blnRetVal = true;

            clsDALPayPensionFund objDALPayPensionFund = new clsDALPayPensionFund();
            clsPayPensionFundValidate objPayPensionFundValidate = new clsPayPensionFundValidate();

            try
            {
                if (objPayPensionFundValidate.ValidatePayPensionFund(vdrPayPensionFund, ref rlsBLLMessage))
                {
                    // Both connection and transaction are forwarded by ref, so any reassignment
                    // the DAL makes is visible to the caller afterwards.
                    blnRetVal = objDALPayPensionFund.InsertRow(vdrPayPensionFund, out rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRetVal = false;
                }

            }
            catch (SqlException exc)
            {
                blnRetVal = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }

            return blnRetVal;
        }

        
        /// <summary>
        /// The row is updated after validation. There is no key output, and on a false verdict the
        /// database is left untouched.
        /// </summary>
        public bool UpdateRow(dstPayPensionFund.tblPayPensionFundRow vdrPayPensionFund, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetVal = true;

            clsDALPayPensionFund objDALPayPensionFund = new clsDALPayPensionFund();
            clsPayPensionFundValidate objPayPensionFundValidate = new clsPayPensionFundValidate();

            try
            {
                if (objPayPensionFundValidate.ValidatePayPensionFund(vdrPayPensionFund, ref rlsBLLMessage))
                {
                    // The DAL receives only the row, so the row itself is all the information the
                    // update has.
                    blnRetVal = objDALPayPensionFund.UpdateRow(vdrPayPensionFund);
                }
                else
                {
                    blnRetVal = false;
                }

            }
            catch (SqlException exc)
            {
                blnRetVal = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }

            return blnRetVal;
        }


        /// <summary>
        /// This uses the same gate as the plain update, with the write enlisted in the caller's
        /// transaction. A false return does not roll anything back here.
        /// </summary>
        public bool UpdateRow(dstPayPensionFund.tblPayPensionFundRow vdrPayPensionFund, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRetVal = true;

            clsDALPayPensionFund objDALPayPensionFund = new clsDALPayPensionFund();
            clsPayPensionFundValidate objPayPensionFundValidate = new clsPayPensionFundValidate();

            try
            {
                if (objPayPensionFundValidate.ValidatePayPensionFund(vdrPayPensionFund, ref rlsBLLMessage))
                {
                    blnRetVal = objDALPayPensionFund.UpdateRow(vdrPayPensionFund, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRetVal = false;
                }

            }
            catch (SqlException exc)
            {
                blnRetVal = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }

            return blnRetVal;
        }
        

        /// <summary>
        /// Insert or update happens in one call, chosen by the row's key. clsPayPensionFundValidate
        /// is not called, so rlsBLLMessage is accepted but left unread and unchanged.
        /// </summary>
        public bool SaveRow(dstPayPensionFund.tblPayPensionFundRow vdrPayPensionFund, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetVal = true;

            clsDALPayPensionFund objDALPayPensionFund = new clsDALPayPensionFund();

            try
            {
                // Keys above zero update and all others insert. A row with key 7 is updated and
                // rintPKRowJustInserted stays as passed. A row with key 0 or -1 is inserted and
                // that variable is overwritten with the DAL's value.
                if (vdrPayPensionFund.lngPKPayPensionFund > 0)
                {
                    blnRetVal = objDALPayPensionFund.UpdateRow(vdrPayPensionFund);
                }
                else
                {
                    blnRetVal = objDALPayPensionFund.InsertRow(vdrPayPensionFund, out rintPKRowJustInserted);
                }
            }
            catch (SqlException exc)
            {
                blnRetVal = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }

            return blnRetVal;
        }


        /// <summary>
        /// This is the transactional form of SaveRow. Both branches use the caller's connection and
        /// transaction, and the same unvalidated key-based choice applies.
        /// </summary>
        public bool SaveRow(dstPayPensionFund.tblPayPensionFundRow vdrPayPensionFund, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRetVal = true;

            clsDALPayPensionFund objDALPayPensionFund = new clsDALPayPensionFund();

            try
            {
                if (vdrPayPensionFund.lngPKPayPensionFund > 0)
                {
                    blnRetVal = objDALPayPensionFund.UpdateRow(vdrPayPensionFund, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRetVal = objDALPayPensionFund.InsertRow(vdrPayPensionFund, out rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException exc)
            {
                blnRetVal = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }

            return blnRetVal;
        }

        #endregion INSERT, UPDATE Rows

        #region GET rows By FK

        /// <summary>
        /// Rows are fetched by the Pay foreign key. vintFK goes to the DAL as given, and the
        /// caller's table variable is replaced through out.
        /// </summary>
        public bool GetRowsByFKPay(int vintFK, ref dstPayPensionFund.tblPayPensionFundDataTable rdtPayPensionFund)
        {
            bool blnRetVal = true;

            clsDALPayPensionFund objDALPayPensionFund = new clsDALPayPensionFund();

            try
            {
                blnRetVal = objDALPayPensionFund.SelectByFKPay(vintFK, out rdtPayPensionFund);
            }
            catch (SqlException exc)
            {
                blnRetVal = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }

            return blnRetVal;
        }

        

        /// <summary>
        /// This is the PensionFund key lookup. Like the other foreign-key reads it returns only the
        /// DAL's bool; an empty table is not turned into false here.
        /// </summary>
        public bool GetRowsByFKPensionFund(int vintFK, ref dstPayPensionFund.tblPayPensionFundDataTable rdtPayPensionFund)
        {
            bool blnRetVal = true;

            clsDALPayPensionFund objDALPayPensionFund = new clsDALPayPensionFund();

            try
            {
                blnRetVal = objDALPayPensionFund.SelectByFKPensionFund(vintFK, out rdtPayPensionFund);
            }
            catch (SqlException exc)
            {
                blnRetVal = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }

            return blnRetVal;
        }

        

        /// <summary>
        /// Rows are looked up by the LUPensionSchemeType key. There is no check that the key is
        /// positive, so zero or negative values reach the DAL unchanged.
        /// </summary>
        public bool GetRowsByFKLUPensionSchemeType(int vintFK, ref dstPayPensionFund.tblPayPensionFundDataTable rdtPayPensionFund)
        {
            bool blnRetVal = true;

            clsDALPayPensionFund objDALPayPensionFund = new clsDALPayPensionFund();

            try
            {
                blnRetVal = objDALPayPensionFund.SelectByFKLUPensionSchemeType(vintFK, out rdtPayPensionFund);
            }
            catch (SqlException exc)
            {
                blnRetVal = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }

            return blnRetVal;
        }

        

        /// <summary>
        /// This is the PaymentSource key lookup, with the same out replacement and rethrow
        /// behaviour as the other reads.
        /// </summary>
        public bool GetRowsByFKPaymentSource(int vintFK, ref dstPayPensionFund.tblPayPensionFundDataTable rdtPayPensionFund)
        {
            bool blnRetVal = true;

            clsDALPayPensionFund objDALPayPensionFund = new clsDALPayPensionFund();

            try
            {
                blnRetVal = objDALPayPensionFund.SelectByFKPaymentSource(vintFK, out rdtPayPensionFund);
            }
            catch (SqlException exc)
            {
                blnRetVal = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }

            return blnRetVal;
        }

        

        /// <summary>
        /// Rows are looked up by the AEGroup key. This is the fifth foreign-key read, and like the
        /// rest it builds its own DAL object.
        /// </summary>
        public bool GetRowsByFKAEGroup(int vintFK, ref dstPayPensionFund.tblPayPensionFundDataTable rdtPayPensionFund)
        {
            bool blnRetVal = true;

            clsDALPayPensionFund objDALPayPensionFund = new clsDALPayPensionFund();

            try
            {
                blnRetVal = objDALPayPensionFund.SelectByFKAEGroup(vintFK, out rdtPayPensionFund);
            }
            catch (SqlException exc)
            {
                blnRetVal = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }

            return blnRetVal;
        }

        #endregion GET rows By FK

        #region DELETE Rows By FK

        /// <summary>
        /// One call deletes every row the DAL matches to the Pay key. Nothing here limits how many
        /// rows go or validates first.
        /// </summary>
        public bool DeleteRowsByFKPay(int vintFK)
        {
            bool blnRetVal = true;

            clsDALPayPensionFund objDALPayPensionFund = new clsDALPayPensionFund();

            try
            {
                blnRetVal = objDALPayPensionFund.DeleteByFKPay(vintFK);
            }
            catch (SqlException exc)
            {
                blnRetVal = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }

            return blnRetVal;
        }

        

        /// <summary>
        /// This is the PensionFund key delete; the unchecked key and direct rethrow match the
        /// Pay-key delete above.
        /// </summary>
        public bool DeleteRowsByFKPensionFund(int vintFK)
        {
            bool blnRetVal = true;

            clsDALPayPensionFund objDALPayPensionFund = new clsDALPayPensionFund();

            try
            {
                blnRetVal = objDALPayPensionFund.DeleteByFKPensionFund(vintFK);
            }
            catch (SqlException exc)
            {
                blnRetVal = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }

            return blnRetVal;
        }

        

        /// <summary>
        /// Rows are deleted by the LUPensionSchemeType key. A false from the DAL is returned as is,
        /// so its meaning is the DAL's to define.
        /// </summary>
        public bool DeleteRowsByFKLUPensionSchemeType(int vintFK)
        {
            bool blnRetVal = true;

            clsDALPayPensionFund objDALPayPensionFund = new clsDALPayPensionFund();

            try
            {
                blnRetVal = objDALPayPensionFund.DeleteByFKLUPensionSchemeType(vintFK);
            }
            catch (SqlException exc)
            {
                blnRetVal = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }

            return blnRetVal;
        }

        

        /// <summary>
        /// This is the PaymentSource key delete, following the same forward-and-return pattern.
        /// </summary>
        public bool DeleteRowsByFKPaymentSource(int vintFK)
        {
            bool blnRetVal = true;

            clsDALPayPensionFund objDALPayPensionFund = new clsDALPayPensionFund();

            try
            {
                blnRetVal = objDALPayPensionFund.DeleteByFKPaymentSource(vintFK);
            }
            catch (SqlException exc)
            {
                blnRetVal = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }

            return blnRetVal;
        }

        

        /// <summary>
        /// This is the AEGroup key delete. Like each delete here, it has no overload taking a
        /// connection or transaction, so it cannot be enlisted through these methods in a caller's
        /// SqlTransaction.
        /// </summary>
        public bool DeleteRowsByFKAEGroup(int vintFK)
        {
            bool blnRetVal = true;

            clsDALPayPensionFund objDALPayPensionFund = new clsDALPayPensionFund();

            try
            {
                blnRetVal = objDALPayPensionFund.DeleteByFKAEGroup(vintFK);
            }
            catch (SqlException exc)
            {
                blnRetVal = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }

            return blnRetVal;
        }
        #endregion DELETE Rows By FK
    }
}
