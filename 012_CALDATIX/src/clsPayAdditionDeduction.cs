/*
 * Business-layer wrapper for pay addition/deduction records, built like the notifications wrapper:
 * every method creates a new clsDALPayAdditionDeduction, forwards its arguments and returns the
 * data layer's bool. InsertRow and UpdateRow call
 * clsPayAdditionDeductionValidate.ValidatePayAdditionDeduction first and write only when it
 * returns true; SaveRow routes on lngPKPayAdditionDeduction. Eight foreign keys each get a select
 * method, which fills the caller's typed table, and a delete method. Overloads with SqlConnection
 * and SqlTransaction pass both through so writes can join a caller's transaction, and caught
 * exceptions are rethrown.
 */
using System.Collections.Generic;
using System;
using System.Data.SqlClient;
using BELNETIX;
using DraleRix;

namespace CALDATIX
{
    /// <summary>
    /// Stateless: there are no fields, so instances are interchangeable and methods may be called
    /// in any order; each call gets its own data-layer object.
    /// </summary>
    public class clsPayAdditionDeduction
    {
        #region Public Functions
        #region Select

        /// <summary>
        /// Fills the caller's rdtPayAdditionDeduction with what SelectRow finds for vintPK. The
        /// table, passed by reference, is the only output besides the bool.
        /// </summary>
        public bool GetPayAdditionDeductionRow(int vintPK, ref dstPayAdditionDeduction.tblPayAdditionDeductionDataTable rdtPayAdditionDeduction) 
        {
            bool dblnReturn = true;
            clsDALPayAdditionDeduction dobjPayAdditionDeduction = new clsDALPayAdditionDeduction();

            try
            {  
                // The bool the caller gets is exactly SelectRow's result; no row-count check is
                // made on rdtPayAdditionDeduction here.
                dblnReturn = dobjPayAdditionDeduction.SelectRow(vintPK, ref rdtPayAdditionDeduction);
            }
            catch (SqlException SQLex)
            {
                dblnReturn = false;
                // A SqlException is rethrown rather than reported as false, and the general catch
                // below does the same for every other exception, so a false result always comes
                // from the data layer or validator.
                throw SQLex;
            }
            catch (Exception ex)
            {
                dblnReturn = false;
                throw ex;
            }
            return dblnReturn;
        }

        /// <summary>
        /// Key-less select: the rows placed in rdtPayAdditionDeduction are whatever the data
        /// layer's SelectRows loads.
        /// </summary>
        public bool GetPayAdditionDeductionRows(ref dstPayAdditionDeduction.tblPayAdditionDeductionDataTable rdtPayAdditionDeduction) 
        {
            bool dblnReturn = true;
            clsDALPayAdditionDeduction dobjPayAdditionDeduction = new clsDALPayAdditionDeduction();

            try
            {  
                dblnReturn = dobjPayAdditionDeduction.SelectRows(ref rdtPayAdditionDeduction);
            }
            catch (SqlException SQLex)
            {
                dblnReturn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                dblnReturn = false;
                throw ex;
            }
            return dblnReturn;
        }  
        #endregion Select

        #region Delete

        /// <summary>
        /// Deletes the record with key vintPK via DeleteRow. No range check happens here, so 0 or a
        /// negative key is passed on unchanged.
        /// </summary>
        public bool DeletePayAdditionDeductionRow(int vintPK)
        {
            bool dblnReturn = true;
            clsDALPayAdditionDeduction dobjPayAdditionDeduction = new clsDALPayAdditionDeduction();

            try
            {
                dblnReturn = dobjPayAdditionDeduction.DeleteRow(vintPK);
            }
            catch (SqlException SQLex)
            {
                dblnReturn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                dblnReturn = false;
                throw ex;
            }
            return dblnReturn;
        }   

        /// <summary>
        /// Calls DeleteRows with no key or filter, so its scope is fixed entirely by the data
        /// layer. It takes no transaction and cannot be rolled back with other work through this
        /// class.
        /// </summary>
        public bool DeletePayAdditionDeductionRows()
        {
            bool dblnReturn = true;
            clsDALPayAdditionDeduction dobjPayAdditionDeduction = new clsDALPayAdditionDeduction();

            try
            {
                dblnReturn = dobjPayAdditionDeduction.DeleteRows();
            }
            catch (SqlException SQLex)
            {
                dblnReturn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                dblnReturn =false;
                throw ex;
            }
            return dblnReturn;
        }   
        #endregion Delete

        #region Insert

        /// <summary>
        /// Validate-then-insert without a shared transaction. The caller's message list goes to the
        /// validator by reference, so any messages the validator adds are visible to the caller.
        /// </summary>
        public bool InsertRow(dstPayAdditionDeduction.tblPayAdditionDeductionRow vdrPayAdditionDeduction, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool dblnReturn = true;
            clsDALPayAdditionDeduction dobjPayAdditionDeduction = new clsDALPayAdditionDeduction();
            clsPayAdditionDeductionValidate dobjPayAdditionDeductionValidate = new clsPayAdditionDeductionValidate();

            try
            {
                // Order matters: validation runs before any database call, so a rejected row never
                // reaches the data layer.
                if (dobjPayAdditionDeductionValidate.ValidatePayAdditionDeduction(vdrPayAdditionDeduction, ref rlsBLLMessage))
                {
                    // rintPKRowJustInserted goes to the data layer by reference, and any key
                    // written there reaches the caller without this method changing it.
                    dblnReturn = dobjPayAdditionDeduction.InsertRow(vdrPayAdditionDeduction, ref rintPKRowJustInserted);
                }
                else
                {
                    // Rejected row: false is returned with no database call, and
                    // rintPKRowJustInserted is left as the caller passed it.
                    dblnReturn = false;
                }
            }
            catch (SqlException SQLex)
            {
                dblnReturn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                dblnReturn = false;
                throw ex;
            }
            return dblnReturn;
        }  

        /// <summary>
        /// Transaction form of InsertRow. rcnn and rtrn are handed on as given, and nothing here
        /// opens, commits or rolls back, so the caller must end the transaction on true, false or
        /// an exception alike.
        /// </summary>
        public bool InsertRow(dstPayAdditionDeduction.tblPayAdditionDeductionRow vdrPayAdditionDeduction, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool dblnReturn = true;
            clsDALPayAdditionDeduction dobjPayAdditionDeduction = new clsDALPayAdditionDeduction();
            clsPayAdditionDeductionValidate dobjPayAdditionDeductionValidate = new clsPayAdditionDeductionValidate();

            try
            {
                if (dobjPayAdditionDeductionValidate.ValidatePayAdditionDeduction(vdrPayAdditionDeduction, ref rlsBLLMessage))
                {
                    // rcnn and rtrn are passed by reference, so any reassignment the data layer
                    // makes to them is seen through the caller's variables.
                    dblnReturn = dobjPayAdditionDeduction.InsertRow(vdrPayAdditionDeduction, ref rintPKRowJustInserted, ref rcnn, ref rtrn );
                }
                else
                {
                    dblnReturn = false;
                }
            }
            catch (SqlException SQLex)
            {
                dblnReturn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                dblnReturn = false;
                throw ex;
            }
            return dblnReturn;
        }  
        #endregion Insert

        #region Update

        /// <summary>
        /// Validate-then-update: UpdateRow receives only the row, so the record to change is
        /// identified from the row itself.
        /// </summary>
        public bool UpdateRow(dstPayAdditionDeduction.tblPayAdditionDeductionRow vdrPayAdditionDeduction, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool dblnReturn = true;
            clsDALPayAdditionDeduction dobjPayAdditionDeduction = new clsDALPayAdditionDeduction();
            clsPayAdditionDeductionValidate dobjPayAdditionDeductionValidate = new clsPayAdditionDeductionValidate();

            try
            {
                // A false validation result skips UpdateRow entirely and becomes the method's
                // result.
                if (dobjPayAdditionDeductionValidate.ValidatePayAdditionDeduction(vdrPayAdditionDeduction, ref rlsBLLMessage))
                {
                    dblnReturn = dobjPayAdditionDeduction.UpdateRow(vdrPayAdditionDeduction);
                }
                else
                {
                    dblnReturn = false;
                }
            }
            catch (SqlException SQLex)
            {
                dblnReturn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                dblnReturn = false;
                throw ex;
            }
            return dblnReturn;
        }  

        /// <summary>
        /// Same as the UpdateRow above but run on the caller's connection and transaction, so this
        /// update commits or rolls back together with the caller's other statements.
        /// </summary>
        public bool UpdateRow(dstPayAdditionDeduction.tblPayAdditionDeductionRow vdrPayAdditionDeduction, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool dblnReturn = true;
            clsDALPayAdditionDeduction dobjPayAdditionDeduction = new clsDALPayAdditionDeduction();
            clsPayAdditionDeductionValidate dobjPayAdditionDeductionValidate = new clsPayAdditionDeductionValidate();

            try
            {
                // A rejected row returns false without using rcnn or rtrn at all; the caller
                // decides whether earlier work in rtrn is rolled back.
                if (dobjPayAdditionDeductionValidate.ValidatePayAdditionDeduction(vdrPayAdditionDeduction, ref rlsBLLMessage))
                {
                    dblnReturn = dobjPayAdditionDeduction.UpdateRow(vdrPayAdditionDeduction, ref rcnn, ref rtrn);
                }
                else
                {
                    dblnReturn = false;
                }
            }
            catch (SqlException SQLex)
            {
                dblnReturn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                dblnReturn = false;
                throw ex;
            }
            return dblnReturn;
        }  
        #endregion Update

        #region Save

        /// <summary>
        /// Upsert by key: decides between the data layer's UpdateRow and InsertRow from the row's
        /// primary key, calling them directly instead of this class's validating methods.
        /// </summary>
        public bool SaveRow(dstPayAdditionDeduction.tblPayAdditionDeductionRow vdrPayAdditionDeduction, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool dblnReturn = true;
            clsDALPayAdditionDeduction dobjPayAdditionDeduction = new clsDALPayAdditionDeduction();

            try
            {
                // Worked case: lngPKPayAdditionDeduction = 15 is treated as an existing row and
                // updated; 0 or -1 goes to insert.
                if (vdrPayAdditionDeduction.lngPKPayAdditionDeduction > 0)
                {
                    dblnReturn = dobjPayAdditionDeduction.UpdateRow(vdrPayAdditionDeduction);
                }
                else
                {
                    // Only the insert branch passes rintPKRowJustInserted, so after an update it
                    // keeps the caller's value and the row's own key is the one that identifies
                    // the record.
                    dblnReturn = dobjPayAdditionDeduction.InsertRow(vdrPayAdditionDeduction, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException SQLex)
            {
                dblnReturn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                dblnReturn = false;
                throw ex;
            }
            return dblnReturn;
        }  

        /// <summary>
        /// Transactional upsert: the same positive-key test, with both branches sharing rcnn and
        /// rtrn so the caller can commit several saves as one unit.
        /// </summary>
        public bool SaveRow(dstPayAdditionDeduction.tblPayAdditionDeductionRow vdrPayAdditionDeduction, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool dblnReturn = true;
            clsDALPayAdditionDeduction dobjPayAdditionDeduction = new clsDALPayAdditionDeduction();

            try
            {
                if (vdrPayAdditionDeduction.lngPKPayAdditionDeduction > 0)
                {
                    // Update branch on the shared transaction; rintPKRowJustInserted is not passed
                    // here either.
                    dblnReturn = dobjPayAdditionDeduction.UpdateRow(vdrPayAdditionDeduction, ref rcnn, ref rtrn);
                }
                else
                {
                    // Insert branch on the shared transaction; the new key, if the data layer sets
                    // one, comes back through rintPKRowJustInserted.
                    dblnReturn = dobjPayAdditionDeduction.InsertRow(vdrPayAdditionDeduction, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException SQLex)
            {
                dblnReturn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                dblnReturn = false;
                throw ex;
            }
            return dblnReturn;
        }  
        #endregion Save

        #region FK Get

        /// <summary>
        /// Loads into rdtPayAdditionDeduction the records SelectByFKPay returns for foreign key
        /// vintFK; the key is not checked here.
        /// </summary>
        public bool GetRowsByFKPay(int vintFK, ref dstPayAdditionDeduction.tblPayAdditionDeductionDataTable rdtPayAdditionDeduction) 
        {
            bool dblnReturn = true;
            clsDALPayAdditionDeduction dobjPayAdditionDeduction = new clsDALPayAdditionDeduction();

            try
            {  
                // vintFK is forwarded as is; what happens for a key with no matching records is
                // decided by the data layer, not by this method.
                dblnReturn = dobjPayAdditionDeduction.SelectByFKPay(vintFK, ref rdtPayAdditionDeduction );
            }
            catch (SqlException SQLex)
            {
                dblnReturn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                dblnReturn = false;
                throw ex;
            }
            return dblnReturn;
        }

        /// <summary>
        /// Same pattern keyed on the AdditionDeduction foreign key: vintFK goes to
        /// SelectByFKAdditionDeduction and its bool is returned.
        /// </summary>
        public bool GetRowsByFKAdditionDeduction(int vintFK, ref dstPayAdditionDeduction.tblPayAdditionDeductionDataTable rdtPayAdditionDeduction) 
        {
            bool dblnReturn = true;
            clsDALPayAdditionDeduction dobjPayAdditionDeduction = new clsDALPayAdditionDeduction();

            try
            {  
                dblnReturn = dobjPayAdditionDeduction.SelectByFKAdditionDeduction(vintFK, ref rdtPayAdditionDeduction );
            }
            catch (SqlException SQLex)
            {
                dblnReturn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                dblnReturn = false;
                throw ex;
            }
            return dblnReturn;
        }

        /// <summary>
        /// Fills the caller's table through SelectByFKLUPaymentMethod for vintFK. As with the other
        /// foreign-key reads, exceptions propagate and false comes only from the data layer.
        /// </summary>
        public bool GetRowsByFKLUPaymentMethod(int vintFK, ref dstPayAdditionDeduction.tblPayAdditionDeductionDataTable rdtPayAdditionDeduction) 
        {
            bool dblnReturn = true;
            clsDALPayAdditionDeduction dobjPayAdditionDeduction = new clsDALPayAdditionDeduction();

            try
            {  
                dblnReturn = dobjPayAdditionDeduction.SelectByFKLUPaymentMethod(vintFK, ref rdtPayAdditionDeduction );
            }
            catch (SqlException SQLex)
            {
                dblnReturn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                dblnReturn = false;
                throw ex;
            }
            return dblnReturn;
        }

        /// <summary>
        /// Reads the records tied to bank account key vintFK via SelectByFKBankAccount into
        /// rdtPayAdditionDeduction.
        /// </summary>
        public bool GetRowsByFKBankAccount(int vintFK, ref dstPayAdditionDeduction.tblPayAdditionDeductionDataTable rdtPayAdditionDeduction) 
        {
            bool dblnReturn = true;
            clsDALPayAdditionDeduction dobjPayAdditionDeduction = new clsDALPayAdditionDeduction();

            try
            {  
                dblnReturn = dobjPayAdditionDeduction.SelectByFKBankAccount(vintFK, ref rdtPayAdditionDeduction );
            }
            catch (SqlException SQLex)
            {
                dblnReturn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                dblnReturn = false;
                throw ex;
            }
            return dblnReturn;
        }

        /// <summary>
        /// Customer foreign-key read; the result table is passed by reference, so the caller sees
        /// whatever table the data layer leaves in that reference.
        /// </summary>
        public bool GetRowsByFKCustomer(int vintFK, ref dstPayAdditionDeduction.tblPayAdditionDeductionDataTable rdtPayAdditionDeduction) 
        {
            bool dblnReturn = true;
            clsDALPayAdditionDeduction dobjPayAdditionDeduction = new clsDALPayAdditionDeduction();

            try
            {  
                dblnReturn = dobjPayAdditionDeduction.SelectByFKCustomer(vintFK, ref rdtPayAdditionDeduction );
            }
            catch (SqlException SQLex)
            {
                dblnReturn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                dblnReturn = false;
                throw ex;
            }
            return dblnReturn;
        }

        /// <summary>
        /// Billing-rate foreign-key read through SelectByFKBillingRate. With no connection
        /// parameter, it cannot run inside a caller's transaction.
        /// </summary>
        public bool GetRowsByFKBillingRate(int vintFK, ref dstPayAdditionDeduction.tblPayAdditionDeductionDataTable rdtPayAdditionDeduction) 
        {
            bool dblnReturn = true;
            clsDALPayAdditionDeduction dobjPayAdditionDeduction = new clsDALPayAdditionDeduction();

            try
            {  
                dblnReturn = dobjPayAdditionDeduction.SelectByFKBillingRate(vintFK, ref rdtPayAdditionDeduction );
            }
            catch (SqlException SQLex)
            {
                dblnReturn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                dblnReturn = false;
                throw ex;
            }
            return dblnReturn;
        }

        /// <summary>
        /// General-ledger foreign-key read via SelectByFKGeneralLedger, filling
        /// rdtPayAdditionDeduction for vintFK.
        /// </summary>
        public bool GetRowsByFKGeneralLedger(int vintFK, ref dstPayAdditionDeduction.tblPayAdditionDeductionDataTable rdtPayAdditionDeduction) 
        {
            bool dblnReturn = true;
            clsDALPayAdditionDeduction dobjPayAdditionDeduction = new clsDALPayAdditionDeduction();

            try
            {  
                dblnReturn = dobjPayAdditionDeduction.SelectByFKGeneralLedger(vintFK, ref rdtPayAdditionDeduction );
            }
            catch (SqlException SQLex)
            {
                dblnReturn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                dblnReturn = false;
                throw ex;
            }
            return dblnReturn;
        }

        /// <summary>
        /// Department foreign-key read via SelectByFKDepartment, the last of the eight lookups,
        /// which differ only in the data-layer method called.
        /// </summary>
        public bool GetRowsByFKDepartment(int vintFK, ref dstPayAdditionDeduction.tblPayAdditionDeductionDataTable rdtPayAdditionDeduction) 
        {
            bool dblnReturn = true;
            clsDALPayAdditionDeduction dobjPayAdditionDeduction = new clsDALPayAdditionDeduction();

            try
            {  
                dblnReturn = dobjPayAdditionDeduction.SelectByFKDepartment(vintFK, ref rdtPayAdditionDeduction );
            }
            catch (SqlException SQLex)
            {
                dblnReturn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                dblnReturn = false;
                throw ex;
            }
            return dblnReturn;
        }  
        #endregion FK Get

        #region FK Delete

        /// <summary>
        /// Deletes by the Pay foreign key via DeleteByFKPay. It takes no connection or transaction,
        /// so it cannot be tied to a caller's transaction through this class.
        /// </summary>
        public bool DeleteRowsByFKPay(int vintFK)
        {
            bool dblnReturn = true;
            clsDALPayAdditionDeduction dobjPayAdditionDeduction = new clsDALPayAdditionDeduction();

            try
            {
                dblnReturn = dobjPayAdditionDeduction.DeleteByFKPay(vintFK);
            }
            catch (SqlException SQLex)
            {
                dblnReturn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                dblnReturn = false;
                throw ex;
            }
            return dblnReturn;
        }  

        /// <summary>
        /// Deletes through DeleteByFKAdditionDeduction. vintFK is forwarded as given, so 0 or a
        /// negative value reaches the data layer unchecked.
        /// </summary>
        public bool DeleteRowsByFKAdditionDeduction(int vintFK)
        {
            bool dblnReturn = true;
            clsDALPayAdditionDeduction dobjPayAdditionDeduction = new clsDALPayAdditionDeduction();

            try
            {
                dblnReturn = dobjPayAdditionDeduction.DeleteByFKAdditionDeduction(vintFK);
            }
            catch (SqlException SQLex)
            {
                dblnReturn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                dblnReturn = false;
                throw ex;
            }
            return dblnReturn;
        }  

        /// <summary>
        /// Deletes through DeleteByFKLUPaymentMethod. A true result is the data layer's report, and
        /// a database error surfaces as a rethrown SqlException.
        /// </summary>
        public bool DeleteRowsByFKLUPaymentMethod(int vintFK)
        {
            bool dblnReturn = true;
            clsDALPayAdditionDeduction dobjPayAdditionDeduction = new clsDALPayAdditionDeduction();

            try
            {
                dblnReturn = dobjPayAdditionDeduction.DeleteByFKLUPaymentMethod(vintFK);
            }
            catch (SqlException SQLex)
            {
                dblnReturn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                dblnReturn = false;
                throw ex;
            }
            return dblnReturn;
        }  

        /// <summary>
        /// Bank-account foreign-key delete via DeleteByFKBankAccount, returning its bool unchanged.
        /// </summary>
        public bool DeleteRowsByFKBankAccount(int vintFK)
        {
            bool dblnReturn = true;
            clsDALPayAdditionDeduction dobjPayAdditionDeduction = new clsDALPayAdditionDeduction();

            try
            {
                dblnReturn = dobjPayAdditionDeduction.DeleteByFKBankAccount(vintFK);
            }
            catch (SqlException SQLex)
            {
                dblnReturn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                dblnReturn = false;
                throw ex;
            }
            return dblnReturn;
        }  

        /// <summary>
        /// Customer foreign-key delete via DeleteByFKCustomer; like the other deletes here, it runs
        /// no validation.
        /// </summary>
        public bool DeleteRowsByFKCustomer(int vintFK)
        {
            bool dblnReturn = true;
            clsDALPayAdditionDeduction dobjPayAdditionDeduction = new clsDALPayAdditionDeduction();

            try
            {
                dblnReturn = dobjPayAdditionDeduction.DeleteByFKCustomer(vintFK);
            }
            catch (SqlException SQLex)
            {
                dblnReturn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                dblnReturn = false;
                throw ex;
            }
            return dblnReturn;
        }  

        /// <summary>
        /// Billing-rate foreign-key delete via DeleteByFKBillingRate for vintFK.
        /// </summary>
        public bool DeleteRowsByFKBillingRate(int vintFK)
        {
            bool dblnReturn = true;
            clsDALPayAdditionDeduction dobjPayAdditionDeduction = new clsDALPayAdditionDeduction();

            try
            {
                dblnReturn = dobjPayAdditionDeduction.DeleteByFKBillingRate(vintFK);
            }
            catch (SqlException SQLex)
            {
                dblnReturn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                dblnReturn = false;
                throw ex;
            }
            return dblnReturn;
        }  

        /// <summary>
        /// General-ledger foreign-key delete via DeleteByFKGeneralLedger. Each call creates its own
        /// data-layer object, so nothing is shared with earlier calls.
        /// </summary>
        public bool DeleteRowsByFKGeneralLedger(int vintFK)
        {
            bool dblnReturn = true;
            clsDALPayAdditionDeduction dobjPayAdditionDeduction = new clsDALPayAdditionDeduction();

            try
            {
                dblnReturn = dobjPayAdditionDeduction.DeleteByFKGeneralLedger(vintFK);
            }
            catch (SqlException SQLex)
            {
                dblnReturn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                dblnReturn = false;
                throw ex;
            }
            return dblnReturn;
        }  

        /// <summary>
        /// Department foreign-key delete via DeleteByFKDepartment, the last of the eight delete
        /// methods, each mirroring the matching select above.
        /// </summary>
        public bool DeleteRowsByFKDepartment(int vintFK)
        {
            bool dblnReturn = true;
            clsDALPayAdditionDeduction dobjPayAdditionDeduction = new clsDALPayAdditionDeduction();

            try
            {
                dblnReturn = dobjPayAdditionDeduction.DeleteByFKDepartment(vintFK);
            }
            catch (SqlException SQLex)
            {
                dblnReturn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                dblnReturn = false;
                throw ex;
            }
            return dblnReturn;
        }  
        #endregion FK Delete
        #endregion Public Functions

    }
}
