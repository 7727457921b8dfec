/*
 * Business-layer wrapper over the pay table and the company pay calendar. Most methods build a
 * fresh clsDALPay, forward one key or one row to it and return its bool, letting any exception
 * escape to the caller. Inserts and updates first pass the row through clsPayValidate. The
 * overloads that take a SqlConnection and SqlTransaction hand both to the data layer unchanged, so
 * the caller keeps control of the transaction. The date methods turn a period number and a
 * frequency description such as "Weekly" or "Monthly" into dates, either by arithmetic from
 * clsConstTaxYear.dtmTaxYearStart or from the company's week, two-week, four-week and month
 * calendar rows, projecting past the stored calendar for next-year dates. The only state kept
 * between calls is the six integer filter fields, which inside this class are read only by the
 * private most-popular-period query.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;

namespace CALDATIX
{
    /// <summary>
    /// Holds no database handle of its own: every call creates its own data-access and helper
    /// objects. An instance can therefore be reused or discarded freely, and only the six filter
    /// fields below survive from one call to the next.
    /// </summary>
    public class clsPay
    {
        #region Member Variables

        /// <summary>
        /// Pay frequency filter sent to SelectMostPopularPayPeriod. Like the other five fields it
        /// starts at 0, and an unset filter is sent to the query as 0, not left out.
        /// </summary>
        private int mintFKLUPayFrequency = 0;
        /// <summary>
        /// Company filter. The public GetMostPopularPayPeriod copies it from the selection's
        /// intFKCompany onto a separate clsPay. The two-argument private overload overwrites it
        /// with vintFKCompany, and that value then stays on this instance for later calls.
        /// </summary>
        private int mintFKCompany = 0;
        /// <summary>
        /// Division filter, copied from the selection's intFKDivision by the public
        /// GetMostPopularPayPeriod.
        /// </summary>
        private int mintFKDivision = 0;
        /// <summary>
        /// Department filter, copied from the selection's intFKDepartment.
        /// </summary>
        private int mintFKDepartment = 0;
        /// <summary>
        /// Location filter, copied from the selection's intFKLocation.
        /// </summary>
        private int mintFKLocation = 0;
        /// <summary>
        /// Employee filter, the only one with a PK prefix, copied from the selection's
        /// intPKEmployee and passed last to the query.
        /// </summary>
        private int mintPKEmployee = 0;

        #endregion

        #region Properties

        /// <summary>
        /// Plain get and set with no range check. Any int, including 0, a negative number or a key
        /// with no matching row, reaches the query unchanged.
        /// </summary>
        public int FKLUPayFrequency
        {
            get { return mintFKLUPayFrequency; }
            set { mintFKLUPayFrequency = value; }
        }

        public int FKCompany
        {
            get { return mintFKCompany; }
            set { mintFKCompany = value; }
        }

        public int FKDivision
        {
            get { return mintFKDivision; }
            set { mintFKDivision = value; }
        }

        public int FKDepartment
        {
            get { return mintFKDepartment; }
            set { mintFKDepartment = value; }
        }

        public int FKLocation
        {
            get { return mintFKLocation; }
            set { mintFKLocation = value; }
        }

        /// <summary>
        /// Read by both private GetMostPopularPayPeriod overloads as the final query argument.
        /// </summary>
        public int PKEmployee
        {
            get { return mintPKEmployee; }
            set { mintPKEmployee = value; }
        }

        #endregion

        #region Read-Only Functions

        /// <summary>
        /// Fills rdtPay by handing the caller's table and vintPK to clsDALPay.SelectRow. The table
        /// is passed by ref, so the data layer may fill it in place or replace it. The bool
        /// returned is the data layer's own answer.
        /// </summary>
        public bool GetPayRow(int vintPK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            // A new clsDALPay is built on every call, and this class keeps no reference to it
            // afterwards. The same applies to every wrapper in the class.
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectRow(vintPK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                // Setting retValue just before the rethrow never reaches the caller, because the
                // throw leaves the method. A database error therefore arrives as the SqlException
                // itself, never as a false return.
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                // The SqlException clause must stay above this one. C# rejects a specific catch
                // placed after a more general one.
                retValue = false;
                throw ex;
            }

            // Reached only when no exception was thrown, so the value is exactly what SelectRow
            // reported.
            return (retValue);
        }

        /// <summary>
        /// Same pattern as GetPayRow without a key. SelectRows decides which rows fill rdtPay, and
        /// nothing here limits the set by company, employee or period.
        /// </summary>
        public bool GetPayRows(ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectRows(ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        /// <summary>
        /// Removes one pay row by key through clsDALPay.DeleteRow. No validation or dependency
        /// check runs here, so any restriction on deleting has to come from the data layer or the
        /// database.
        /// </summary>
        public bool DeletePayRow(int vintPK)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.DeleteRow(vintPK);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        /// <summary>
        /// DeleteRows is called with no argument, so its scope is whatever the data layer's
        /// DeleteRows covers. Nothing in this method narrows it.
        /// </summary>
        public bool DeletePayRows()
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.DeleteRows();
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }
            return (retValue);
        }

        #endregion

        #region Insert, Update and Save Functions

        /// <summary>
        /// Validation gate before an insert. clsPayValidate.ValidatePay receives the row and the
        /// caller's message list, and only a true result lets the row reach clsDALPay.InsertRow.
        /// </summary>
        public bool InsertRow(BELNETIX.dstPay.tblPayRow vdrPay, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();
            // The validator is created per call, like the data-access object, so no validation
            // state carries from one insert to the next.
            clsPayValidate objValidate = new clsPayValidate();

            try
            {
                // The message list is passed by ref, so the validator may add to it or replace it.
                // After a false return the caller should read the list for the reasons.
                if (objValidate.ValidatePay(vdrPay, ref rlsBLLMessage))
                {
                    // On success the data layer writes the new key into rintPKRowJustInserted.
                    // After a failed validation that variable keeps whatever value the caller
                    // passed in.
                    retValue = objDALPay.InsertRow(vdrPay, ref rintPKRowJustInserted);
                }
                else
                {
                    // A rejected row returns false without any database call and without raising
                    // an exception.
                    retValue = false;
                }
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        /// <summary>
        /// Transactional form of InsertRow. The caller's open connection and transaction pass
        /// straight to the data layer. This method neither commits, rolls back nor closes them, so
        /// the caller decides the outcome of the whole unit of work.
        /// </summary>
        public bool InsertRow(BELNETIX.dstPay.tblPayRow vdrPay,
                              ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage,
                              ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();
            clsPayValidate objValidate = new clsPayValidate();

            try
            {
                if (objValidate.ValidatePay(vdrPay, ref rlsBLLMessage))
                {
                    // A SqlException from this call propagates without touching rtrn here.
                    // Rollback belongs to the caller's own catch.
                    retValue = objDALPay.InsertRow(vdrPay, ref rintPKRowJustInserted,
                                                   ref rcnn, ref rtrn);
                }
                else
                {
                    // On a validation failure the transaction is left as it was. A caller batching
                    // several inserts should check each result before committing.
                    retValue = false;
                }
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        /// <summary>
        /// Mirror of InsertRow for an existing row: validate first, then call clsDALPay.UpdateRow.
        /// There is no new key, so only the bool and the message list report the outcome.
        /// </summary>
        public bool UpdateRow(BELNETIX.dstPay.tblPayRow vdrPay, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();
            clsPayValidate objValidate = new clsPayValidate();

            try
            {
                if (objValidate.ValidatePay(vdrPay, ref rlsBLLMessage))
                {
                    retValue = objDALPay.UpdateRow(vdrPay);
                }
                else
                {
                    // A rejected row yields false with no database call.
                    retValue = false;
                }
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        /// <summary>
        /// Transactional update. As with the transactional insert, the connection and transaction
        /// are only passed through and stay the caller's to finish.
        /// </summary>
        public bool UpdateRow(BELNETIX.dstPay.tblPayRow vdrPay, ref List<clsBLLMessage> rlsBLLMessage,
                              ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();
            clsPayValidate objValidate = new clsPayValidate();

            try
            {
                if (objValidate.ValidatePay(vdrPay, ref rlsBLLMessage))
                {
                    // Runs inside the caller's transaction, so until the caller commits, the
                    // change is visible only as that transaction allows.
                    retValue = objDALPay.UpdateRow(vdrPay, ref rcnn, ref rtrn);
                }
                else
                {
                    retValue = false;
                }
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        /// <summary>
        /// Chooses update or insert from the row's own key. Unlike InsertRow and UpdateRow, this
        /// path calls clsDALPay directly without running clsPayValidate.
        /// </summary>
        public bool SaveRow(BELNETIX.dstPay.tblPayRow vdrPay, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                // Example: a row with lngPKPay 57 is updated, while a new row whose lngPKPay is 0
                // or negative is inserted and its new key written to rintPKRowJustInserted.
                if (vdrPay.lngPKPay > 0)
                {
                    retValue = objDALPay.UpdateRow(vdrPay);
                }
                else
                {
                    // rintPKRowJustInserted is written only on this branch. After an update it
                    // keeps the caller's value.
                    retValue = objDALPay.InsertRow(vdrPay, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }
            return (retValue);
        }

        /// <summary>
        /// Transactional SaveRow. It makes the same update-or-insert choice on lngPKPay and passes
        /// the caller's connection and transaction to whichever data-layer call is picked.
        /// </summary>
        public bool SaveRow(BELNETIX.dstPay.tblPayRow vdrPay, ref int rintPKRowJustInserted,
                            ref List<clsBLLMessage> rlsBLLMessage,
                            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                if (vdrPay.lngPKPay > 0)
                {
                    retValue = objDALPay.UpdateRow(vdrPay, ref rcnn, ref rtrn);
                }
                else
                {
                    retValue = objDALPay.InsertRow(vdrPay, ref rintPKRowJustInserted,
                                                   ref rcnn, ref rtrn);
                }
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }
            return (retValue);
        }
        #endregion

        #region Read-Only Functions by Foreign Key

        /// <summary>
        /// Passes vintFK to clsDALPay.SelectByFKEmployee, which fills rdtPay. An empty result and a
        /// match both come back as the data layer's bool, so callers should check rdtPay.Rows.Count
        /// as well. The eleven sibling lookups below have the same shape for other keys.
        /// </summary>
        public bool GetRowsByFKEmployee(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectByFKEmployee(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        /// <summary>
        /// Division form of the lookup. vintFK is not checked for being positive, so 0 goes to the
        /// data layer as it is.
        /// </summary>
        public bool GetRowsByFKDivision(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectByFKDivision(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        /// <summary>
        /// Department form. As with every lookup here, the data layer alone decides how rows are
        /// filtered and ordered.
        /// </summary>
        public bool GetRowsByFKDepartment(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectByFKDepartment(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        /// <summary>
        /// Location form, forwarding to SelectByFKLocation.
        /// </summary>
        public bool GetRowsByFKLocation(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectByFKLocation(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        /// <summary>
        /// LUTaxYear form. The key selects by tax year entry, while the tax period arithmetic
        /// further down works from clsConstTaxYear and does not read this key.
        /// </summary>
        public bool GetRowsByFKLUTaxYear(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectByFKLUTaxYear(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        /// <summary>
        /// LUPayFrequency form. GetRowsByFKLUPayFrequencyAndTaxWM further down narrows the same key
        /// by a period number.
        /// </summary>
        public bool GetRowsByFKLUPayFrequency(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectByFKLUPayFrequency(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        /// <summary>
        /// LUNICode form, forwarding to SelectByFKLUNICode.
        /// </summary>
        public bool GetRowsByFKLUNICode(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectByFKLUNICode(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        /// <summary>
        /// LUPaymentMethod form, forwarding to SelectByFKLUPaymentMethod.
        /// </summary>
        public bool GetRowsByFKLUPaymentMethod(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectByFKLUPaymentMethod(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        /// <summary>
        /// First of three PayBackProcess lookups (First, Previous, Next). Each calls a different
        /// data-layer select, and this class does not combine or order their results.
        /// </summary>
        public bool GetRowsByFKPayBackProcessFirst(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectByFKPayBackProcessFirst(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        /// <summary>
        /// PayBackProcessPrevious form, forwarding to its own select.
        /// </summary>
        public bool GetRowsByFKPayBackProcessPrevious(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectByFKPayBackProcessPrevious(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        /// <summary>
        /// PayBackProcessNext form, forwarding to its own select.
        /// </summary>
        public bool GetRowsByFKPayBackProcessNext(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectByFKPayBackProcessNext(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        /// <summary>
        /// RTILog form, the last key in the set.
        /// </summary>
        public bool GetRowsByFKRTILog(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectByFKRTILog(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        #endregion

        #region Delete Functions by Foreign Key

        /// <summary>
        /// Asks the data layer to delete by employee key. There is no validation, confirmation or
        /// transaction parameter, so this delete cannot join a caller's transaction.
        /// </summary>
        public bool DeleteRowsByFKEmployee(int vintFK)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.DeleteByFKEmployee(vintFK);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }
            return (retValue);
        }

        /// <summary>
        /// Division delete. Every pay row the data layer matches on this key goes in one call, so a
        /// wrong key affects a whole division's rows.
        /// </summary>
        public bool DeleteRowsByFKDivision(int vintFK)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.DeleteByFKDivision(vintFK);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }
            return (retValue);
        }

        /// <summary>
        /// Department delete, forwarding to DeleteByFKDepartment.
        /// </summary>
        public bool DeleteRowsByFKDepartment(int vintFK)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.DeleteByFKDepartment(vintFK);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }
            return (retValue);
        }

        /// <summary>
        /// Location delete, forwarding to DeleteByFKLocation.
        /// </summary>
        public bool DeleteRowsByFKLocation(int vintFK)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.DeleteByFKLocation(vintFK);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }
            return (retValue);
        }

        /// <summary>
        /// LUTaxYear delete, forwarding to DeleteByFKLUTaxYear.
        /// </summary>
        public bool DeleteRowsByFKLUTaxYear(int vintFK)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.DeleteByFKLUTaxYear(vintFK);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }
            return (retValue);
        }

        /// <summary>
        /// LUPayFrequency delete, forwarding to DeleteByFKLUPayFrequency.
        /// </summary>
        public bool DeleteRowsByFKLUPayFrequency(int vintFK)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.DeleteByFKLUPayFrequency(vintFK);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }
            return (retValue);
        }

        /// <summary>
        /// LUNICode delete, forwarding to DeleteByFKLUNICode.
        /// </summary>
        public bool DeleteRowsByFKLUNICode(int vintFK)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.DeleteByFKLUNICode(vintFK);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }
            return (retValue);
        }

        /// <summary>
        /// LUPaymentMethod delete, forwarding to DeleteByFKLUPaymentMethod.
        /// </summary>
        public bool DeleteRowsByFKLUPaymentMethod(int vintFK)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.DeleteByFKLUPaymentMethod(vintFK);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }
            return (retValue);
        }

        /// <summary>
        /// PayBackProcessFirst delete. Its two neighbours delete through their own data-layer
        /// calls, so clearing all three needs all three calls.
        /// </summary>
        public bool DeleteRowsByFKPayBackProcessFirst(int vintFK)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.DeleteByFKPayBackProcessFirst(vintFK);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }
            return (retValue);
        }

        /// <summary>
        /// PayBackProcessPrevious delete.
        /// </summary>
        public bool DeleteRowsByFKPayBackProcessPrevious(int vintFK)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.DeleteByFKPayBackProcessPrevious(vintFK);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }
            return (retValue);
        }

        /// <summary>
        /// PayBackProcessNext delete.
        /// </summary>
        public bool DeleteRowsByFKPayBackProcessNext(int vintFK)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.DeleteByFKPayBackProcessNext(vintFK);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }
            return (retValue);
        }

        /// <summary>
        /// RTILog delete, the last of the twelve key deletes.
        /// </summary>
        public bool DeleteRowsByFKRTILog(int vintFK)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.DeleteByFKRTILog(vintFK);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }
            return (retValue);
        }
        #endregion

        #region Get Rows Functions by Foreign Key and Pay Status

        /// <summary>
        /// Each method in this region passes one key to a data-layer select named for a pay status
        /// and a key, filling rdtPay. The ten statuses run None, Opened, OpenandPaid, Closed,
        /// Superseded, SavedAndEmpChanged, SavedAndEmpPayFreqChanged, SavedAndPayParamChanged,
        /// OpenedandBackProcessed, PayPeriodNextNotAdvancePeriod, and they repeat in that order for
        /// each of the twelve keys.
        /// </summary>
        public bool GetRowsForPayStatusNoneByFKEmployee(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusNoneByFKEmployee(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        /// <summary>
        /// Status filtering happens entirely in the data layer. Changing which rows count as Opened
        /// means changing SelectPayForPayStatusOpenedByFKEmployee, not this wrapper.
        /// </summary>
        public bool GetRowsForPayStatusOpenedByFKEmployee(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusOpenedByFKEmployee(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        /// <summary>
        /// Whether this set overlaps the Opened set is decided by the data-layer query. Nothing
        /// here merges the results of two calls.
        /// </summary>
        public bool GetRowsForPayStatusOpenandPaidByFKEmployee(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusOpenandPaidByFKEmployee(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        /// <summary>
        /// Filling one table from two of these calls depends on whether the data layer clears
        /// rdtPay first, which is not decided in this class.
        /// </summary>
        public bool GetRowsForPayStatusClosedByFKEmployee(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusClosedByFKEmployee(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        /// <summary>
        /// Superseded form for an employee key.
        /// </summary>
        public bool GetRowsForPayStatusSupersededByFKEmployee(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusSupersededByFKEmployee(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        /// <summary>
        /// The three SavedAnd... variants are separate data-layer selects. This class neither
        /// unions nor orders them.
        /// </summary>
        public bool GetRowsForPayStatusSavedAndEmpChangedByFKEmployee(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusSavedAndEmpChangedByFKEmployee(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusSavedAndEmpPayFreqChangedByFKEmployee(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKEmployee(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusSavedAndPayParamChangedByFKEmployee(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusSavedAndPayParamChangedByFKEmployee(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }


        /// <summary>
        /// OpenedandBackProcessed form for an employee key.
        /// </summary>
        public bool GetRowsForPayStatusOpenedandBackProcessedByFKEmployee(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusOpenedandBackProcessedByFKEmployee(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }


        /// <summary>
        /// PayPeriodNextNotAdvancePeriod form, last of the ten employee statuses.
        /// </summary>
        public bool GetRowsForPayStatusPayPeriodNextNotAdvancePeriodByFKEmployee(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKEmployee(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }


        /// <summary>
        /// The division group repeats the employee group's ten statuses in the same order. Each
        /// method forwards to the ByFKDivision select of the same status.
        /// </summary>
        public bool GetRowsForPayStatusNoneByFKDivision(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusNoneByFKDivision(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusOpenedByFKDivision(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusOpenedByFKDivision(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusOpenandPaidByFKDivision(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusOpenandPaidByFKDivision(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusClosedByFKDivision(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusClosedByFKDivision(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusSupersededByFKDivision(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusSupersededByFKDivision(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusSavedAndEmpChangedByFKDivision(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusSavedAndEmpChangedByFKDivision(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusSavedAndEmpPayFreqChangedByFKDivision(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKDivision(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusSavedAndPayParamChangedByFKDivision(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusSavedAndPayParamChangedByFKDivision(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }


        public bool GetRowsForPayStatusOpenedandBackProcessedByFKDivision(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusOpenedandBackProcessedByFKDivision(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }


        public bool GetRowsForPayStatusPayPeriodNextNotAdvancePeriodByFKDivision(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKDivision(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }


        /// <summary>
        /// Department group, again the same ten statuses in the same order.
        /// </summary>
        public bool GetRowsForPayStatusNoneByFKDepartment(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusNoneByFKDepartment(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusOpenedByFKDepartment(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusOpenedByFKDepartment(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusOpenandPaidByFKDepartment(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusOpenandPaidByFKDepartment(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusClosedByFKDepartment(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusClosedByFKDepartment(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusSupersededByFKDepartment(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusSupersededByFKDepartment(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusSavedAndEmpChangedByFKDepartment(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusSavedAndEmpChangedByFKDepartment(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusSavedAndEmpPayFreqChangedByFKDepartment(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKDepartment(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusSavedAndPayParamChangedByFKDepartment(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusSavedAndPayParamChangedByFKDepartment(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }


        public bool GetRowsForPayStatusOpenedandBackProcessedByFKDepartment(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusOpenedandBackProcessedByFKDepartment(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }


        public bool GetRowsForPayStatusPayPeriodNextNotAdvancePeriodByFKDepartment(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKDepartment(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }


        /// <summary>
        /// Location group. Each method forwards vintFK unchecked to the matching ByFKLocation
        /// select.
        /// </summary>
        public bool GetRowsForPayStatusNoneByFKLocation(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusNoneByFKLocation(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusOpenedByFKLocation(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusOpenedByFKLocation(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusOpenandPaidByFKLocation(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusOpenandPaidByFKLocation(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusClosedByFKLocation(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusClosedByFKLocation(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusSupersededByFKLocation(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusSupersededByFKLocation(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusSavedAndEmpChangedByFKLocation(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusSavedAndEmpChangedByFKLocation(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusSavedAndEmpPayFreqChangedByFKLocation(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKLocation(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusSavedAndPayParamChangedByFKLocation(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusSavedAndPayParamChangedByFKLocation(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }


        public bool GetRowsForPayStatusOpenedandBackProcessedByFKLocation(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusOpenedandBackProcessedByFKLocation(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }


        public bool GetRowsForPayStatusPayPeriodNextNotAdvancePeriodByFKLocation(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKLocation(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }


        /// <summary>
        /// LUTaxYear group of the ten status selects.
        /// </summary>
        public bool GetRowsForPayStatusNoneByFKLUTaxYear(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusNoneByFKLUTaxYear(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusOpenedByFKLUTaxYear(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusOpenedByFKLUTaxYear(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusOpenandPaidByFKLUTaxYear(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusOpenandPaidByFKLUTaxYear(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusClosedByFKLUTaxYear(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusClosedByFKLUTaxYear(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusSupersededByFKLUTaxYear(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusSupersededByFKLUTaxYear(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusSavedAndEmpChangedByFKLUTaxYear(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusSavedAndEmpChangedByFKLUTaxYear(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusSavedAndEmpPayFreqChangedByFKLUTaxYear(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKLUTaxYear(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusSavedAndPayParamChangedByFKLUTaxYear(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusSavedAndPayParamChangedByFKLUTaxYear(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }


        public bool GetRowsForPayStatusOpenedandBackProcessedByFKLUTaxYear(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusOpenedandBackProcessedByFKLUTaxYear(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }


        public bool GetRowsForPayStatusPayPeriodNextNotAdvancePeriodByFKLUTaxYear(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKLUTaxYear(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }


        /// <summary>
        /// LUPayFrequency group of the ten status selects.
        /// </summary>
        public bool GetRowsForPayStatusNoneByFKLUPayFrequency(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusNoneByFKLUPayFrequency(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusOpenedByFKLUPayFrequency(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusOpenedByFKLUPayFrequency(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusOpenandPaidByFKLUPayFrequency(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusOpenandPaidByFKLUPayFrequency(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusClosedByFKLUPayFrequency(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusClosedByFKLUPayFrequency(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusSupersededByFKLUPayFrequency(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusSupersededByFKLUPayFrequency(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusSavedAndEmpChangedByFKLUPayFrequency(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusSavedAndEmpChangedByFKLUPayFrequency(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusSavedAndEmpPayFreqChangedByFKLUPayFrequency(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKLUPayFrequency(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusSavedAndPayParamChangedByFKLUPayFrequency(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusSavedAndPayParamChangedByFKLUPayFrequency(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }


        public bool GetRowsForPayStatusOpenedandBackProcessedByFKLUPayFrequency(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusOpenedandBackProcessedByFKLUPayFrequency(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }


        public bool GetRowsForPayStatusPayPeriodNextNotAdvancePeriodByFKLUPayFrequency(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKLUPayFrequency(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }


        /// <summary>
        /// LUNICode group of the ten status selects.
        /// </summary>
        public bool GetRowsForPayStatusNoneByFKLUNICode(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusNoneByFKLUNICode(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusOpenedByFKLUNICode(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusOpenedByFKLUNICode(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusOpenandPaidByFKLUNICode(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusOpenandPaidByFKLUNICode(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusClosedByFKLUNICode(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusClosedByFKLUNICode(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusSupersededByFKLUNICode(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusSupersededByFKLUNICode(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusSavedAndEmpChangedByFKLUNICode(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusSavedAndEmpChangedByFKLUNICode(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusSavedAndEmpPayFreqChangedByFKLUNICode(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKLUNICode(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusSavedAndPayParamChangedByFKLUNICode(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusSavedAndPayParamChangedByFKLUNICode(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }


        public bool GetRowsForPayStatusOpenedandBackProcessedByFKLUNICode(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusOpenedandBackProcessedByFKLUNICode(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }


        public bool GetRowsForPayStatusPayPeriodNextNotAdvancePeriodByFKLUNICode(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKLUNICode(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }


        /// <summary>
        /// LUPaymentMethod group of the ten status selects.
        /// </summary>
        public bool GetRowsForPayStatusNoneByFKLUPaymentMethod(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusNoneByFKLUPaymentMethod(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusOpenedByFKLUPaymentMethod(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusOpenedByFKLUPaymentMethod(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusOpenandPaidByFKLUPaymentMethod(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusOpenandPaidByFKLUPaymentMethod(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusClosedByFKLUPaymentMethod(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusClosedByFKLUPaymentMethod(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusSupersededByFKLUPaymentMethod(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusSupersededByFKLUPaymentMethod(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusSavedAndEmpChangedByFKLUPaymentMethod(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusSavedAndEmpChangedByFKLUPaymentMethod(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusSavedAndEmpPayFreqChangedByFKLUPaymentMethod(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKLUPaymentMethod(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusSavedAndPayParamChangedByFKLUPaymentMethod(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusSavedAndPayParamChangedByFKLUPaymentMethod(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }


        public bool GetRowsForPayStatusOpenedandBackProcessedByFKLUPaymentMethod(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusOpenedandBackProcessedByFKLUPaymentMethod(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }


        public bool GetRowsForPayStatusPayPeriodNextNotAdvancePeriodByFKLUPaymentMethod(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKLUPaymentMethod(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }


        /// <summary>
        /// PayBackProcessFirst group of the ten status selects.
        /// </summary>
        public bool GetRowsForPayStatusNoneByFKPayBackProcessFirst(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusNoneByFKPayBackProcessFirst(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusOpenedByFKPayBackProcessFirst(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusOpenedByFKPayBackProcessFirst(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusOpenandPaidByFKPayBackProcessFirst(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusOpenandPaidByFKPayBackProcessFirst(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusClosedByFKPayBackProcessFirst(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusClosedByFKPayBackProcessFirst(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusSupersededByFKPayBackProcessFirst(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusSupersededByFKPayBackProcessFirst(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusSavedAndEmpChangedByFKPayBackProcessFirst(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusSavedAndEmpChangedByFKPayBackProcessFirst(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusSavedAndEmpPayFreqChangedByFKPayBackProcessFirst(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKPayBackProcessFirst(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusSavedAndPayParamChangedByFKPayBackProcessFirst(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusSavedAndPayParamChangedByFKPayBackProcessFirst(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }


        public bool GetRowsForPayStatusOpenedandBackProcessedByFKPayBackProcessFirst(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusOpenedandBackProcessedByFKPayBackProcessFirst(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }


        public bool GetRowsForPayStatusPayPeriodNextNotAdvancePeriodByFKPayBackProcessFirst(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKPayBackProcessFirst(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }


        /// <summary>
        /// PayBackProcessPrevious group of the ten status selects.
        /// </summary>
        public bool GetRowsForPayStatusNoneByFKPayBackProcessPrevious(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusNoneByFKPayBackProcessPrevious(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusOpenedByFKPayBackProcessPrevious(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusOpenedByFKPayBackProcessPrevious(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusOpenandPaidByFKPayBackProcessPrevious(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusOpenandPaidByFKPayBackProcessPrevious(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusClosedByFKPayBackProcessPrevious(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusClosedByFKPayBackProcessPrevious(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusSupersededByFKPayBackProcessPrevious(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusSupersededByFKPayBackProcessPrevious(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusSavedAndEmpChangedByFKPayBackProcessPrevious(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusSavedAndEmpChangedByFKPayBackProcessPrevious(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusSavedAndEmpPayFreqChangedByFKPayBackProcessPrevious(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKPayBackProcessPrevious(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusSavedAndPayParamChangedByFKPayBackProcessPrevious(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusSavedAndPayParamChangedByFKPayBackProcessPrevious(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }


        public bool GetRowsForPayStatusOpenedandBackProcessedByFKPayBackProcessPrevious(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusOpenedandBackProcessedByFKPayBackProcessPrevious(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }


        public bool GetRowsForPayStatusPayPeriodNextNotAdvancePeriodByFKPayBackProcessPrevious(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKPayBackProcessPrevious(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }


        /// <summary>
        /// PayBackProcessNext group of the ten status selects.
        /// </summary>
        public bool GetRowsForPayStatusNoneByFKPayBackProcessNext(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusNoneByFKPayBackProcessNext(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusOpenedByFKPayBackProcessNext(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusOpenedByFKPayBackProcessNext(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusOpenandPaidByFKPayBackProcessNext(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusOpenandPaidByFKPayBackProcessNext(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusClosedByFKPayBackProcessNext(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusClosedByFKPayBackProcessNext(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusSupersededByFKPayBackProcessNext(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusSupersededByFKPayBackProcessNext(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusSavedAndEmpChangedByFKPayBackProcessNext(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusSavedAndEmpChangedByFKPayBackProcessNext(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusSavedAndEmpPayFreqChangedByFKPayBackProcessNext(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKPayBackProcessNext(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusSavedAndPayParamChangedByFKPayBackProcessNext(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusSavedAndPayParamChangedByFKPayBackProcessNext(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }


        public bool GetRowsForPayStatusOpenedandBackProcessedByFKPayBackProcessNext(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusOpenedandBackProcessedByFKPayBackProcessNext(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }


        public bool GetRowsForPayStatusPayPeriodNextNotAdvancePeriodByFKPayBackProcessNext(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKPayBackProcessNext(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }


        /// <summary>
        /// RTILog group, the last twelfth of the status region.
        /// </summary>
        public bool GetRowsForPayStatusNoneByFKRTILog(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusNoneByFKRTILog(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusOpenedByFKRTILog(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusOpenedByFKRTILog(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusOpenandPaidByFKRTILog(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusOpenandPaidByFKRTILog(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusClosedByFKRTILog(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusClosedByFKRTILog(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusSupersededByFKRTILog(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusSupersededByFKRTILog(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusSavedAndEmpChangedByFKRTILog(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusSavedAndEmpChangedByFKRTILog(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusSavedAndEmpPayFreqChangedByFKRTILog(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusSavedAndEmpPayFreqChangedByFKRTILog(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        public bool GetRowsForPayStatusSavedAndPayParamChangedByFKRTILog(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusSavedAndPayParamChangedByFKRTILog(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }


        public bool GetRowsForPayStatusOpenedandBackProcessedByFKRTILog(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusOpenedandBackProcessedByFKRTILog(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }


        public bool GetRowsForPayStatusPayPeriodNextNotAdvancePeriodByFKRTILog(int vintFK, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKRTILog(vintFK, ref rdtPay);
            }
            catch (SqlException SQlex)
            {
                retValue = false;
                throw SQlex;
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }
        #endregion

        #region Most Popular Pay Period Functions

        /// <summary>
        /// Runs the most-popular-period query with this instance's six filter fields as parameters.
        /// Set the properties first, because any unset filter is sent as 0.
        /// </summary>
        private bool GetMostPopularPayPeriod(ref BELNETIX.dstxPayMostPopularPayPeriod.spxSelectPayMostPopularPayPeriodDataTable rdtPayMostPopularPayPeriod)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                retValue = objDALPay.SelectMostPopularPayPeriod(ref rdtPayMostPopularPayPeriod, FKLUPayFrequency, FKCompany,
                                                                FKDivision, FKDepartment, FKLocation, PKEmployee);
            }
            catch (SqlException)
            {
                // A bare throw passes on the original exception with its stack trace. The false
                // set here is never returned.
                retValue = false;
                throw;
            }
            catch (Exception)
            {
                retValue = false;
                throw;
            }

            return (retValue);
        }

        /// <summary>
        /// Same query, but vintFKCompany is stored in FKCompany first. That company filter
        /// therefore remains on the instance after the call.
        /// </summary>
        private bool GetMostPopularPayPeriod(ref BELNETIX.dstxPayMostPopularPayPeriod.spxSelectPayMostPopularPayPeriodDataTable rdtPayMostPopularPayPeriod,
                                             int vintFKCompany)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();

            try
            {
                FKCompany = vintFKCompany;
                retValue = objDALPay.SelectMostPopularPayPeriod(ref rdtPayMostPopularPayPeriod, FKLUPayFrequency, FKCompany,
                                                                FKDivision, FKDepartment, FKLocation, PKEmployee);
            }
            catch (SqlException)
            {
                retValue = false;
                throw;
            }
            catch (Exception)
            {
                retValue = false;
                throw;
            }

            return (retValue);
        }

        /// <summary>
        /// Copies the selection's company, department, division, location and employee onto a new
        /// clsPay, resolves the selection's pay frequency enum to a lookup key, and runs the
        /// private query on that copy. It returns lngLastPayWM from the first result row.
        /// </summary>
        public bool GetMostPopularPayPeriod(ref int rintMostPopularPayPeriod, DraleRix.Payroll.clsSelection vobjSelection)
        {
            // Starts false but is replaced by the query's result. An empty result still returns
            // that result, and rintMostPopularPayPeriod keeps the caller's value.
            bool retValue = false;
            // Working on a separate clsPay leaves the caller's own filter fields untouched by this
            // call.
            clsPay objPay = new clsPay();
            BELNETIX.dstxPayMostPopularPayPeriod.spxSelectPayMostPopularPayPeriodDataTable dtPayMostPopularPayPeriod =
                new BELNETIX.dstxPayMostPopularPayPeriod.spxSelectPayMostPopularPayPeriodDataTable();
            BELNETIX.dstxPayMostPopularPayPeriod.spxSelectPayMostPopularPayPeriodRow drPayMostPopularPayPeriod;
            clsLUPayFrequency objLUPayFrequency = new clsLUPayFrequency();
            BELNETIX.dstLUPayFrequency.tblLUPayFrequencyDataTable dtLUPayFrequency =
                new BELNETIX.dstLUPayFrequency.tblLUPayFrequencyDataTable();
            BELNETIX.dstxLUPayFrequencyKeyFields.vwLUPayFrequencyKeyFieldsRow drLUPayFrequencyKeyFields;
            BELNETIX.dstxLUPayFrequencyKeyFields.vwLUPayFrequencyKeyFieldsDataTable dtLUPayFrequencyKeyFields =
                new BELNETIX.dstxLUPayFrequencyKeyFields.vwLUPayFrequencyKeyFieldsDataTable();
            DraleRix.Payroll.clsPayFrequency objPayFrequency = new DraleRix.Payroll.clsPayFrequency();
            string strPayFrequency = "";

            try
            {
                objPay.FKCompany = vobjSelection.intFKCompany;
                objPay.FKDepartment = vobjSelection.intFKDepartment;
                objPay.FKDivision = vobjSelection.intFKDivision;
                objPay.FKLocation = vobjSelection.intFKLocation;
                objPay.PKEmployee = vobjSelection.intPKEmployee;

                // The enum becomes description text first, because the key lookup below searches
                // by description, not by enum value.
                objPayFrequency.GetPayFrequencyDescriptionFromEnum(vobjSelection.enmPayFrequency, ref strPayFrequency);

                // On success the first row of dtLUPayFrequencyKeyFields is read without a count
                // check, so a true result here must come with at least one row.
                if (objLUPayFrequency.GetPKFromDescription(ref dtLUPayFrequencyKeyFields, strPayFrequency))
                {
                    drLUPayFrequencyKeyFields =
                        (BELNETIX.dstxLUPayFrequencyKeyFields.vwLUPayFrequencyKeyFieldsRow)dtLUPayFrequencyKeyFields.Rows[0];
                    objPay.FKLUPayFrequency = drLUPayFrequencyKeyFields.lngPKLUPayFrequency;
                }
                else
                {
                    // With no matching description the filter falls back to key 1 instead of
                    // failing, so the query still runs with a frequency filter.
                    objPay.FKLUPayFrequency = 1;
                }

                retValue = objPay.GetMostPopularPayPeriod(ref dtPayMostPopularPayPeriod);

                // Only the first row is used. When several rows come back, the data layer's
                // ordering decides which lngLastPayWM is taken.
                if (dtPayMostPopularPayPeriod.Rows.Count > 0)
                {
                    drPayMostPopularPayPeriod =
                        (BELNETIX.dstxPayMostPopularPayPeriod.spxSelectPayMostPopularPayPeriodRow)dtPayMostPopularPayPeriod.Rows[0];
                    rintMostPopularPayPeriod = drPayMostPopularPayPeriod.lngLastPayWM;
                }
            }
            catch (SqlException)
            {
                retValue = false;
                throw;
            }
            catch (Exception)
            {
                retValue = false;
                throw;
            }

            return (retValue);
        }

        #endregion

        #region Get Rows Functions by Foreign Key

        /// <summary>
        /// Filters by pay frequency key and a period number together. vintTaxWM goes to the data
        /// layer unchecked, so a number outside the frequency's range just selects whatever
        /// matches.
        /// </summary>
        public bool GetRowsByFKLUPayFrequencyAndTaxWM(int vintFK, int vintTaxWM, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();
            try
            {
                retValue = objDALPay.SelectByFKLUPayFrequencyAndTaxWM(vintFK, vintTaxWM, ref rdtPay);
            }
            catch (SqlException)
            {
                retValue = false;
                throw;
            }
            catch (Exception)
            {
                retValue = false;
                throw;
            }

            return (retValue);
        }


        /// <summary>
        /// Same pair of filters, using the data layer's closed-status select.
        /// </summary>
        public bool GetRowsStatusClosedByFKLUPayFrequencyAndTaxWM(int vintFK, int vintTaxWM, ref BELNETIX.dstPay.tblPayDataTable rdtPay)
        {
            bool retValue = true;
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();
            try
            {
                retValue = objDALPay.SelectStatusClosedByFKLUPayFrequencyAndTaxWM(vintFK, vintTaxWM, ref rdtPay);
            }
            catch (SqlException)
            {
                retValue = false;
                throw;
            }
            catch (Exception)
            {
                retValue = false;
                throw;
            }

            return (retValue);
        }
        #endregion

        #region Tax Period Functions
        /// <summary>
        /// Turns a period number and a frequency description into start and end dates by arithmetic
        /// from clsConstTaxYear.dtmTaxYearStart, without reading the company calendar. Week-based
        /// descriptions step in 7-day blocks. The four month-based descriptions all use the
        /// one-month span of month vintTaxWM.
        /// </summary>
        public bool GetStartAndEndOfTaxPeriod(int vintTaxWM, string strPayFrequency, bool blnNextTaxYear,
                                              ref DateTime dtmStartDate, ref DateTime dtmEndDate)
        {
            bool retValue = true;
            BELNETIX.dstLUPayFrequency.tblLUPayFrequencyDataTable dtLUPayFrequency =
                new BELNETIX.dstLUPayFrequency.tblLUPayFrequencyDataTable();
            clsLUPayFrequency objLUPayFrequency = new clsLUPayFrequency();

            try
            {
                // The match is exact and case-sensitive. Text such as "weekly" or "Fortnightly"
                // matches no case, leaves both dates as passed in and still returns true.
                switch (strPayFrequency)
                {
                    case "Weekly":
                        // Increment 1 makes the start six days before the end. Example: vintTaxWM
                        // 3 gives start dtmTaxYearStart + 14 days and end + 20 days.
                        dtmStartDate = GetStartOfTaxWeek(1, vintTaxWM, blnNextTaxYear);
                        dtmEndDate = GetEndOfTaxWeek(vintTaxWM, blnNextTaxYear);
                        break;

                    case "2-weekly":
                        // Increment 2 reaches back two weeks from the end of week vintTaxWM.
                        // Example: period 4 gives start + 14 days and end + 27 days, 14 days
                        // inclusive.
                        dtmStartDate = GetStartOfTaxWeek(2, vintTaxWM, blnNextTaxYear);
                        dtmEndDate = GetEndOfTaxWeek(vintTaxWM, blnNextTaxYear);
                        break;

                    case "4-weekly":
                        // Increment 4 gives 28 days. Example: period 8 gives start + 28 days and
                        // end + 55 days.
                        dtmStartDate = GetStartOfTaxWeek(4, vintTaxWM, blnNextTaxYear);
                        dtmEndDate = GetEndOfTaxWeek(vintTaxWM, blnNextTaxYear);
                        break;

                    case "Monthly":
                        // Example: vintTaxWM 2 starts one month after dtmTaxYearStart and ends a
                        // day before two months after it.
                        dtmStartDate = GetStartOfTaxMonth(vintTaxWM, blnNextTaxYear);
                        dtmEndDate = GetEndOfTaxMonth(vintTaxWM, blnNextTaxYear);
                        break;

                    case "Quarterly":
                        // Quarterly shares the month arithmetic, so the span returned is the
                        // single month numbered vintTaxWM. For example, period 6 gives only the
                        // sixth month.
                        dtmStartDate = GetStartOfTaxMonth(vintTaxWM, blnNextTaxYear);
                        dtmEndDate = GetEndOfTaxMonth(vintTaxWM, blnNextTaxYear);
                        break;

                    case "Half-Yearly":
                        // Half-Yearly uses the same one-month arithmetic as Monthly.
                        dtmStartDate = GetStartOfTaxMonth(vintTaxWM, blnNextTaxYear);
                        dtmEndDate = GetEndOfTaxMonth(vintTaxWM, blnNextTaxYear);
                        break;

                    case "Annual":
                        // Annual also uses the one-month arithmetic for month vintTaxWM.
                        dtmStartDate = GetStartOfTaxMonth(vintTaxWM, blnNextTaxYear);
                        dtmEndDate = GetEndOfTaxMonth(vintTaxWM, blnNextTaxYear);
                        break;
                }
            }
            catch (SqlException)
            {
                // The arithmetic runs no SQL. These clauses only pass on whatever the date helpers
                // raise, such as an ArgumentOutOfRangeException from AddDays or AddMonths.
                retValue = false;
                throw;
            }
            catch (Exception)
            {
                retValue = false;
                throw;
            }
            return (retValue);
        }

        /// <summary>
        /// Current-year form: the same switch with the next-year flag fixed to false.
        /// GetPayReferencePeriod calls this one.
        /// </summary>
        public bool GetStartAndEndOfTaxPeriod(int vintTaxWM, string strPayFrequency, ref DateTime dtmStartDate, ref DateTime dtmEndDate)
        {
            bool retValue = true;
            BELNETIX.dstLUPayFrequency.tblLUPayFrequencyDataTable dtLUPayFrequency =
                new BELNETIX.dstLUPayFrequency.tblLUPayFrequencyDataTable();
            clsLUPayFrequency objLUPayFrequency = new clsLUPayFrequency();

            try
            {
                switch (strPayFrequency)
                {
                    case "Weekly":
                        dtmStartDate = GetStartOfTaxWeek(1, vintTaxWM, false);
                        dtmEndDate = GetEndOfTaxWeek(vintTaxWM, false);
                        break;

                    case "2-weekly":
                        dtmStartDate = GetStartOfTaxWeek(2, vintTaxWM, false);
                        dtmEndDate = GetEndOfTaxWeek(vintTaxWM, false);
                        break;

                    case "4-weekly":
                        dtmStartDate = GetStartOfTaxWeek(4, vintTaxWM, false);
                        dtmEndDate = GetEndOfTaxWeek(vintTaxWM, false);
                        break;

                    case "Monthly":
                        dtmStartDate = GetStartOfTaxMonth(vintTaxWM, false);
                        dtmEndDate = GetEndOfTaxMonth(vintTaxWM, false);
                        break;

                    case "Quarterly":
                        dtmStartDate = GetStartOfTaxMonth(vintTaxWM, false);
                        dtmEndDate = GetEndOfTaxMonth(vintTaxWM, false);
                        break;

                    case "Half-Yearly":
                        dtmStartDate = GetStartOfTaxMonth(vintTaxWM, false);
                        dtmEndDate = GetEndOfTaxMonth(vintTaxWM, false);
                        break;

                    case "Annual":
                        dtmStartDate = GetStartOfTaxMonth(vintTaxWM, false);
                        dtmEndDate = GetEndOfTaxMonth(vintTaxWM, false);
                        break;
                }
            }
            catch (SqlException)
            {
                retValue = false;
                throw;
            }
            catch (Exception)
            {
                retValue = false;
                throw;
            }
            return (retValue);
        }

        /// <summary>
        /// Same as the first overload with the next-year flag moved to the front. Argument order
        /// alone picks which overload runs, and both give the same dates.
        /// </summary>
        public bool GetStartAndEndOfTaxPeriod(bool blnNextTaxYear, int vintTaxWM, string strPayFrequency,
                                              ref DateTime dtmStartDate, ref DateTime dtmEndDate)
        {
            bool retValue = true;
            BELNETIX.dstLUPayFrequency.tblLUPayFrequencyDataTable dtLUPayFrequency =
                new BELNETIX.dstLUPayFrequency.tblLUPayFrequencyDataTable();
            clsLUPayFrequency objLUPayFrequency = new clsLUPayFrequency();

            try
            {
                switch (strPayFrequency)
                {
                    case "Weekly":
                        dtmStartDate = GetStartOfTaxWeek(1, vintTaxWM, blnNextTaxYear);
                        dtmEndDate = GetEndOfTaxWeek(vintTaxWM, blnNextTaxYear);
                        break;

                    case "2-weekly":
                        dtmStartDate = GetStartOfTaxWeek(2, vintTaxWM, blnNextTaxYear);
                        dtmEndDate = GetEndOfTaxWeek(vintTaxWM, blnNextTaxYear);
                        break;

                    case "4-weekly":
                        dtmStartDate = GetStartOfTaxWeek(4, vintTaxWM, blnNextTaxYear);
                        dtmEndDate = GetEndOfTaxWeek(vintTaxWM, blnNextTaxYear);
                        break;

                    case "Monthly":
                        dtmStartDate = GetStartOfTaxMonth(vintTaxWM, blnNextTaxYear);
                        dtmEndDate = GetEndOfTaxMonth(vintTaxWM, blnNextTaxYear);
                        break;

                    case "Quarterly":
                        dtmStartDate = GetStartOfTaxMonth(vintTaxWM, blnNextTaxYear);
                        dtmEndDate = GetEndOfTaxMonth(vintTaxWM, blnNextTaxYear);
                        break;

                    case "Half-Yearly":
                        dtmStartDate = GetStartOfTaxMonth(vintTaxWM, blnNextTaxYear);
                        dtmEndDate = GetEndOfTaxMonth(vintTaxWM, blnNextTaxYear);
                        break;

                    case "Annual":
                        dtmStartDate = GetStartOfTaxMonth(vintTaxWM, blnNextTaxYear);
                        dtmEndDate = GetEndOfTaxMonth(vintTaxWM, blnNextTaxYear);
                        break;
                }
            }
            catch (SqlException)
            {
                retValue = false;
                throw;
            }
            catch (Exception)
            {
                retValue = false;
                throw;
            }
            return (retValue);
        }

        /// <summary>
        /// Row-based form. It reads the frequency description for vdrPay.lngFKLUPayFrequency from
        /// the lookup table, then applies the current-year arithmetic to vdrPay.lngTaxWM.
        /// </summary>
        public bool GetStartAndEndOfTaxPeriod(BELNETIX.dstPay.tblPayRow vdrPay, 
                                              ref DateTime dtmStartDate, ref DateTime dtmEndDate)
        {
            bool retValue = true;
            BELNETIX.dstLUPayFrequency.tblLUPayFrequencyDataTable dtLUPayFrequency =
                new BELNETIX.dstLUPayFrequency.tblLUPayFrequencyDataTable();
            clsLUPayFrequency objLUPayFrequency = new clsLUPayFrequency();

            try
            {
                // The returned bool is the lookup's result, but the first row is read next in any
                // case, so the lookup must produce a row for the call to complete.
                retValue = objLUPayFrequency.GetLUPayFrequencyRow(vdrPay.lngFKLUPayFrequency, ref dtLUPayFrequency);

                // Dispatch uses the stored description text, so the lookup table's descriptions
                // must match these literals exactly for any dates to be set.
                switch (dtLUPayFrequency[0].strPayFrequency)
                {
                    case "Weekly":
                        dtmStartDate = GetStartOfTaxWeek(1, vdrPay.lngTaxWM, false);
                        dtmEndDate = GetEndOfTaxWeek(vdrPay.lngTaxWM, false);
                        break;

                    case "2-weekly":
                        dtmStartDate = GetStartOfTaxWeek(2, vdrPay.lngTaxWM, false);
                        dtmEndDate = GetEndOfTaxWeek(vdrPay.lngTaxWM, false);
                        break;

                    case "4-weekly":
                        dtmStartDate = GetStartOfTaxWeek(4, vdrPay.lngTaxWM, false);
                        dtmEndDate = GetEndOfTaxWeek(vdrPay.lngTaxWM, false);
                        break;

                    case "Monthly":
                        dtmStartDate = GetStartOfTaxMonth(vdrPay.lngTaxWM, false);
                        dtmEndDate = GetEndOfTaxMonth(vdrPay.lngTaxWM, false);
                        break;

                    case "Quarterly":
                        dtmStartDate = GetStartOfTaxMonth(vdrPay.lngTaxWM, false);
                        dtmEndDate = GetEndOfTaxMonth(vdrPay.lngTaxWM, false);
                        break;

                    case "Half-Yearly":
                        dtmStartDate = GetStartOfTaxMonth(vdrPay.lngTaxWM, false);
                        dtmEndDate = GetEndOfTaxMonth(vdrPay.lngTaxWM, false);
                        break;

                    case "Annual":
                        dtmStartDate = GetStartOfTaxMonth(vdrPay.lngTaxWM, false);
                        dtmEndDate = GetEndOfTaxMonth(vdrPay.lngTaxWM, false);
                        break;
                }
            }
            catch (SqlException)
            {
                retValue = false;
                throw;
            }
            catch (Exception)
            {
                retValue = false;
                throw;
            }
            return (retValue);
        }

        /// <summary>
        /// Start of the span that ends with week vintTaxWM and covers vintIncrement weeks. It is
        /// computed as the base date plus 7 × (vintTaxWM − vintIncrement) days.
        /// </summary>
        private DateTime GetStartOfTaxWeek(int vintIncrement, int vintTaxWM, bool blnNextTaxYear)
        {
            DateTime retValue;

            // Next-year period numbers continue past 52. Period 53 becomes week 1 counted from a
            // base moved one year forward; for example, weekly period 54 gives that base + 7 days.
            if (blnNextTaxYear)
            {
                DateTime dtmTaxYearStart = (DraleRix.Payroll.clsConstTaxYear.dtmTaxYearStart);
                retValue = dtmTaxYearStart.AddYears(1);
                // Only the local copy changes. The caller's period number is a value parameter and
                // is unaffected.
                vintTaxWM -= 52;
            }
            else
            {
                retValue = (DraleRix.Payroll.clsConstTaxYear.dtmTaxYearStart);
            }

            // Example: increment 1 and period 1 give the base date itself, and increment 4 with
            // period 4 does too.
            return(retValue.AddDays((vintTaxWM * 7) - (vintIncrement * 7)));
        }

        /// <summary>
        /// Last day of week vintTaxWM, computed as the base plus 7 × vintTaxWM − 1 days, so period
        /// 1 ends 6 days after the base. The same end serves all three week-based frequencies.
        /// </summary>
        private DateTime GetEndOfTaxWeek(int vintTaxWM, bool blnNextTaxYear)
        {
            DateTime retValue;

            if (blnNextTaxYear)
            {
                DateTime dtmTaxYearStart = (DraleRix.Payroll.clsConstTaxYear.dtmTaxYearStart);
                retValue = dtmTaxYearStart.AddYears(1);
                // The same 52-week shift as the start helper keeps start and end in step for
                // next-year periods.
                vintTaxWM -= 52;
            }
            else
            {
                retValue = (DraleRix.Payroll.clsConstTaxYear.dtmTaxYearStart);
            }

            return(retValue.AddDays((vintTaxWM * 7) - 1));
        }

        /// <summary>
        /// First day of month vintTaxWM counted from the base. Month 1 is the base date itself and
        /// month 12 is eleven months later.
        /// </summary>
        private DateTime GetStartOfTaxMonth(int vintTaxWM, bool blnNextTaxYear)
        {
            DateTime retValue;

            if (blnNextTaxYear)
            {
                DateTime dtmTaxYearStart = (DraleRix.Payroll.clsConstTaxYear.dtmTaxYearStart);
                retValue = dtmTaxYearStart.AddYears(1);
                // A next-year period 13 becomes month 1 counted from the following year's base.
                vintTaxWM -= 12;
            }
            else
            {
                retValue = (DraleRix.Payroll.clsConstTaxYear.dtmTaxYearStart);                
            }

            // AddMonths clamps to the last valid day, so a base on the 31st lands on the 30th in a
            // 30-day month.
            return(retValue.AddMonths(vintTaxWM-1));
        }

        /// <summary>
        /// End of month vintTaxWM: the start of the following month minus one day. This helper is
        /// public, unlike the other three.
        /// </summary>
        public DateTime GetEndOfTaxMonth(int vintTaxWM, bool blnNextTaxYear)
        {
            DateTime retValue;

            if (blnNextTaxYear)
            {
                DateTime dtmTaxYearStart = (DraleRix.Payroll.clsConstTaxYear.dtmTaxYearStart);
                retValue = dtmTaxYearStart.AddYears(1);
                vintTaxWM -= 12;
            }
            else
            {
                retValue = (DraleRix.Payroll.clsConstTaxYear.dtmTaxYearStart);
            }

            // Example: for a year starting on 6 April, month 1 ends on 5 May and month 12 ends on
            // 5 April of the next calendar year.
            return retValue.AddMonths(vintTaxWM).AddDays(-1);
        }

        /// <summary>
        /// Works out the pay reference period for a pay date. The frequency key becomes its
        /// description, with the employee's first pay history row as a fallback source. Depending
        /// on lngenmPRPDefinition, either the tax-period arithmetic or a span counted back from the
        /// pay date is then used.
        /// </summary>
        public bool GetPayReferencePeriod(DateTime vdtmPayDate, 
                                          ref DateTime rdtmPayReferencePeriodStart,
                                          ref DateTime rdtmPayReferencePeriodEnd,
                                          int vlngFKLUPayFrequency, int vlngTaxPeriod, int vlngFKEmployee,
                                          int lngenmPRPDefinition, int vlngFKCompany)
        {
            // Stays false unless a frequency case below sets it. An empty or unrecognised
            // description returns false with both dates unchanged.
            bool retValue = false;
            BELNETIX.dstLUPayFrequency.tblLUPayFrequencyDataTable dtLUPayFrequency 
                = new BELNETIX.dstLUPayFrequency.tblLUPayFrequencyDataTable();
            clsLUPayFrequency objLUPayFrequency = new clsLUPayFrequency();
            clsPayHistory objPayHistory = new clsPayHistory();
            BELNETIX.dstPayHistory.tblPayHistoryDataTable dtPayHistory =
                new BELNETIX.dstPayHistory.tblPayHistoryDataTable();
            string strPayFrequency = "";
            BELNETIX.dstCompanyMonth.tblCompanyMonthDataTable dtCompanyMonth
                = new BELNETIX.dstCompanyMonth.tblCompanyMonthDataTable();
            clsCompanyMonth objCompanyMonth = new clsCompanyMonth();
            int intDaysInMonth = 0;

            try
            {
                // The history fallback runs only when the lookup succeeds but yields an empty
                // description. A failed lookup leaves strPayFrequency empty and goes straight to
                // the switch, which then matches nothing.
                if (objLUPayFrequency.GetDescriptionFromPK(ref strPayFrequency, vlngFKLUPayFrequency) == true)
                {
                    if (strPayFrequency == "")
                    {
                        // The first history row supplies the frequency key, so
                        // GetRowsByFKEmployee's row ordering decides which frequency is used.
                        if (objPayHistory.GetRowsByFKEmployee(vlngFKEmployee, 
                                  ref dtPayHistory) == true)
                        {
                            if (dtPayHistory.Rows.Count > 0)
                            {
                                BELNETIX.dstPayHistory.tblPayHistoryRow drPayHistory =
                                  (BELNETIX.dstPayHistory.tblPayHistoryRow)dtPayHistory.Rows[0];
                                vlngFKLUPayFrequency = drPayHistory.lngFKPayFrequency;

                                // Whatever description this second lookup yields drives the switch
                                // below.
                                if (objLUPayFrequency.GetDescriptionFromPK(ref strPayFrequency,
                                    vlngFKLUPayFrequency) == true)
                                    { }
                            }
                        }
                    }
                }

                switch (strPayFrequency)
                {
                    case "Weekly":
                    case "2-weekly":
                    case "4-weekly":

                        // With the Tax definition the span comes from the current-year arithmetic
                        // for vlngTaxPeriod, and vdtmPayDate plays no part.
                        if (lngenmPRPDefinition == (int)DraleRix.Payroll.Enums.
                            PayReferencePeriodDefinition.Tax)
                        {
                            // retValue becomes true as soon as this call returns, whatever bool
                            // the call produced.
                            GetStartAndEndOfTaxPeriod(vlngTaxPeriod, strPayFrequency,
                                   ref rdtmPayReferencePeriodStart, ref rdtmPayReferencePeriodEnd);
                            retValue = true;
                        }
                        else
                        {
                            // Otherwise the span ends on the pay date and starts so it covers 7,
                            // 14 or 28 days inclusive. Example: a weekly pay on the 14th gives the
                            // 8th to the 14th.
                            switch (strPayFrequency)
                            {
                                case "Weekly":
                                    rdtmPayReferencePeriodStart = vdtmPayDate.AddDays(-6);
                                    retValue = true;
                                    break;

                                case "2-weekly":
                                    // Thirteen days back gives 14 days counting both ends.
                                    rdtmPayReferencePeriodStart = vdtmPayDate.AddDays(-13);
                                    retValue = true;
                                    break;

                                case "4-weekly":
                                    // Twenty-seven days back gives a 28-day span.
                                    rdtmPayReferencePeriodStart = vdtmPayDate.AddDays(-27);
                                    retValue = true;
                                    break;
                            }

                            // The end is set after the inner switch, once for all three week-based
                            // descriptions.
                            rdtmPayReferencePeriodEnd = vdtmPayDate;
                        }
                        break;

                    case "Monthly":
                    case "Quarterly":
                    case "Half-Yearly":
                    case "Annual":

                        // Month-based descriptions take the same Tax-or-pay-date choice as the
                        // week-based ones.
                        if (lngenmPRPDefinition == (int)DraleRix.Payroll.Enums.
                            PayReferencePeriodDefinition.Tax)
                        {
                            GetStartAndEndOfTaxPeriod(vlngTaxPeriod, strPayFrequency,
                                   ref rdtmPayReferencePeriodStart, ref rdtmPayReferencePeriodEnd);
                            retValue = true;
                        }
                        else
                        {
                            switch (strPayFrequency)
                            {
                                case "Monthly":
                                    // A pay date on the last day of its month gives that whole
                                    // calendar month. Example: 30 June gives 1 June to 30 June.
                                    if (vdtmPayDate.Day ==
                                        (DateTime.DaysInMonth(vdtmPayDate.Year, vdtmPayDate.Month)))
                                    {
                                        intDaysInMonth = (DateTime.DaysInMonth(vdtmPayDate.Year, vdtmPayDate.Month));
                                        // Subtracting the month's length and adding one lands on
                                        // the 1st of the same month.
                                        rdtmPayReferencePeriodStart = vdtmPayDate.AddDays(-intDaysInMonth + 1);
                                        retValue = true;
                                    }
                                    else
                                    {
                                        // Any other pay date reaches back one month and forward
                                        // one day. Example: 15 March gives 16 February, and 30
                                        // March gives 1 March because AddMonths clamps to the end
                                        // of February first.
                                        rdtmPayReferencePeriodStart = vdtmPayDate.AddMonths(-1);
                                        rdtmPayReferencePeriodStart = rdtmPayReferencePeriodStart.AddDays(1);
                                        retValue = true;
                                    }
                                    break;

                                case "Quarterly":
                                    if (vdtmPayDate.Day ==
                                        (DateTime.DaysInMonth(vdtmPayDate.Year, vdtmPayDate.Month)))
                                    {
                                        intDaysInMonth = (DateTime.DaysInMonth(vdtmPayDate.Year, vdtmPayDate.Month));
                                        rdtmPayReferencePeriodStart = vdtmPayDate.AddDays(-intDaysInMonth + 1);
                                        // Month-end quarterly: back to the 1st, then two more
                                        // months. So 30 June gives 1 April, three whole months.
                                        rdtmPayReferencePeriodStart = rdtmPayReferencePeriodStart.AddMonths(-2);
                                    }
                                    else
                                    {
                                        // Otherwise three months back plus a day. Example: 15 June
                                        // gives 16 March.
                                        rdtmPayReferencePeriodStart = vdtmPayDate.AddMonths(-3);
                                        rdtmPayReferencePeriodStart = rdtmPayReferencePeriodStart.AddDays(1);
                                    }
                                    retValue = true;
                                    break;

                                case "Half-Yearly":
                                    if (vdtmPayDate.Day ==
                                        (DateTime.DaysInMonth(vdtmPayDate.Year, vdtmPayDate.Month)))
                                    {
                                        intDaysInMonth = (DateTime.DaysInMonth(vdtmPayDate.Year, vdtmPayDate.Month));
                                        rdtmPayReferencePeriodStart = vdtmPayDate.AddDays(-intDaysInMonth + 1);
                                        // Month-end half-yearly: back to the 1st, then five more
                                        // months. So 30 June gives 1 January, six whole months.
                                        rdtmPayReferencePeriodStart = rdtmPayReferencePeriodStart.AddMonths(-5);
                                        retValue = true;
                                    }
                                    else
                                    {
                                        // Otherwise six months back plus a day. Example: 15 June
                                        // gives 16 December of the year before.
                                        rdtmPayReferencePeriodStart = vdtmPayDate.AddMonths(-6);
                                        rdtmPayReferencePeriodStart = rdtmPayReferencePeriodStart.AddDays(1);
                                        retValue = true;
                                    }
                                    break;

                                case "Annual":
                                    // Annual has no month-end special case. For example, 15 June
                                    // gives 16 June of the year before, and 29 February gives 1
                                    // March of the year before because AddMonths clamps to 28
                                    // February.
                                    rdtmPayReferencePeriodStart =
                                       vdtmPayDate.AddMonths(-12);
                                    rdtmPayReferencePeriodStart =
                                       rdtmPayReferencePeriodStart.AddDays(1);
                                    retValue = true;
                                    break;
                            }

                            // Every month-based description ends the span on the pay date itself.
                            rdtmPayReferencePeriodEnd = vdtmPayDate;
                        }
                        break;
                }
            }
            catch (SqlException)
            {
                retValue = false;
                throw;
            }
            catch (Exception)
            {
                retValue = false;
                throw;
            }
            return(retValue);
        }

        #endregion

        #region Payslip Date Functions
        /// <summary>
        /// Maps a payslip date to a period number. Week-based frequencies count 7-day blocks from a
        /// fixed anchor, then round up to the frequency's period end. The others turn the calendar
        /// month into an April-based number, then round up to a quarter, half-year or year end. It
        /// returns true on every path that does not throw.
        /// </summary>
        public bool GetTaxWMFromPayslipDate(DateTime vdtmDateToCheck,
                                            DraleRix.Payroll.Enums.PayFrequency venmPayFrequency,
                                            ref int rlngTaxPeriod)
        {
            bool retValue = true;

            try
            {
                // Example: a date 14 days after the anchor, such as 20 April of that year, gives
                // 14 / 7 = 2, plus 1, so 3. Truncate rounds toward zero, so dates up to six days
                // before the anchor also give 1. Counting continues past 52: a date 366 days on
                // gives 53.
                if (venmPayFrequency == DraleRix.Payroll.Enums.PayFrequency.Week ||
                    venmPayFrequency == DraleRix.Payroll.Enums.PayFrequency.Fortnight ||
                    venmPayFrequency == DraleRix.Payroll.Enums.PayFrequency.FourWeek)
                {
                    // 6 April 2015 is built from numbers, so the count does not depend on the
                    // current culture.
                    rlngTaxPeriod = (int)Math.Truncate((vdtmDateToCheck -
                                    new DateTime(2015, 4, 6)).TotalDays / 7) + 1;

                    // Fortnightly periods are even numbers. An odd count is raised by one, so 3
                    // becomes 4 and 4 stays 4.
                    if (venmPayFrequency == DraleRix.Payroll.Enums.PayFrequency.Fortnight &&
                        rlngTaxPeriod % 2 != 0)
                    {
                        rlngTaxPeriod = rlngTaxPeriod + 1;
                    }
                    else if (venmPayFrequency == DraleRix.Payroll.Enums.PayFrequency.FourWeek &&
                             rlngTaxPeriod % 4 != 0)
                    {
                        // Four-weekly periods are multiples of 4. A remainder of 3 adds 1, 2 adds
                        // 2 and 1 adds 3, so counts 5, 6 and 7 all become 8.
                        if (rlngTaxPeriod % 4 == 3)
                        {
                            rlngTaxPeriod = rlngTaxPeriod + 1;
                        }
                        else if (rlngTaxPeriod % 4 == 2)
                        {
                            rlngTaxPeriod = rlngTaxPeriod + 2;
                        }
                        else
                        {
                            rlngTaxPeriod = rlngTaxPeriod + 3;
                        }
                    }

                    if (venmPayFrequency == DraleRix.Payroll.Enums.PayFrequency.Fortnight &&
                        rlngTaxPeriod == 53)
                    {
                        rlngTaxPeriod = 54;
                    }
                    else if (venmPayFrequency == DraleRix.Payroll.Enums.PayFrequency.FourWeek &&
                             rlngTaxPeriod == 53)
                    {
                        rlngTaxPeriod = 56;
                    }
                }
                else
                {
                    // Calendar month to April-based number. January to March add 9 (January gives
                    // 10, March gives 12), and April onward subtract 3 (April gives 1, December
                    // gives 9).
                    rlngTaxPeriod = vdtmDateToCheck.Month;

                    if (rlngTaxPeriod < 4)
                    {
                        rlngTaxPeriod = rlngTaxPeriod + 9;
                    }
                    else
                    {
                        rlngTaxPeriod = rlngTaxPeriod - 3;
                    }

                    // Example: 3 May gives month 5 - 3 = 2, then drops to 1 because the day is
                    // before the 6th; 1 to 5 April drops from 1 to 12.
                    if (vdtmDateToCheck.Day < 6)
                    {
                        rlngTaxPeriod = rlngTaxPeriod == 1 ? 12 : rlngTaxPeriod - 1;
                    }

                    // Quarterly rounds up to a quarter end (3, 6, 9 or 12). Example: 4 becomes 6.
                    if (venmPayFrequency == DraleRix.Payroll.Enums.PayFrequency.Quarterly &&
                        rlngTaxPeriod % 3 != 0)
                    {
                        // A remainder of 2 adds 1 and a remainder of 1 adds 2. So 7 and 8 both
                        // become 9, and Monthly keeps its number unchanged.
                        if (rlngTaxPeriod % 3 == 2)
                        {
                            rlngTaxPeriod = rlngTaxPeriod + 1;
                        }
                        else
                        {
                            rlngTaxPeriod = rlngTaxPeriod + 2;
                        }
                    }
                    else if (venmPayFrequency == DraleRix.Payroll.Enums.PayFrequency.HalfYearly &&
                             rlngTaxPeriod % 6 != 0)
                    {
                        // Half-yearly is decided by the date alone: before 6 October of the 2015
                        // year the period is 6, otherwise it is 12.
                        if (vdtmDateToCheck < new DateTime(
                            new DateTime(2015, 4, 6).Year, 10, 6))
                        {
                            rlngTaxPeriod = 6;
                        }
                        else
                        {
                            rlngTaxPeriod = 12;
                        }
                    }
                    else if (venmPayFrequency == DraleRix.Payroll.Enums.PayFrequency.Annual)
                    {
                        // Annual always reports 12, whatever month was computed above.
                        rlngTaxPeriod = 12;
                    }
                }
            }
            catch (SqlException SQlex)
            {
                throw SQlex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            // retValue is never set to false, so any return from this method is true.
            return (retValue);
        }

        /// <summary>
        /// Same mapping as GetTaxWMFromPayslipDate, but the week count is anchored on
        /// dtmTaxYearStartNextYear and the half-year split is 6 October of that date's year.
        /// GetNextPayslipDate and GetNextPayPeriodEndDate use it to size their step past the stored
        /// calendar.
        /// </summary>
        public bool GetTaxWMForNextYearFromPayslipDate(DateTime vdtmDateToCheck,
                                                DateTime dtmTaxYearStartNextYear,
                                                DraleRix.Payroll.Enums.PayFrequency venmPayFrequency, 
                                                ref int rlngTaxPeriod)
        {
            bool retValue = true;

            try
            {
                if (venmPayFrequency == DraleRix.Payroll.Enums.PayFrequency.Week ||
                    venmPayFrequency == DraleRix.Payroll.Enums.PayFrequency.Fortnight ||
                    venmPayFrequency == DraleRix.Payroll.Enums.PayFrequency.FourWeek)
                {
                    // Example: a date 20 days after dtmTaxYearStartNextYear gives trunc(2.86) + 1
                    // = 3, and a date on the anchor itself gives 1.
                    rlngTaxPeriod = (int)Math.Truncate((vdtmDateToCheck - dtmTaxYearStartNextYear).TotalDays / 7) + 1;

                    // Rounding works as in the current-year method: fortnightly 3 becomes 4,
                    // four-weekly 3 becomes 4 and 5 becomes 8.
                    if (venmPayFrequency == DraleRix.Payroll.Enums.PayFrequency.Fortnight &&
                        rlngTaxPeriod % 2 != 0)
                    {
                        rlngTaxPeriod = rlngTaxPeriod + 1;
                    }
                    else if (venmPayFrequency == DraleRix.Payroll.Enums.PayFrequency.FourWeek &&
                             rlngTaxPeriod % 4 != 0)
                    {
                        if (rlngTaxPeriod % 4 == 3)
                        {
                            rlngTaxPeriod = rlngTaxPeriod + 1;
                        }
                        else if (rlngTaxPeriod % 4 == 2)
                        {
                            rlngTaxPeriod = rlngTaxPeriod + 2;
                        }
                        else
                        {
                            rlngTaxPeriod = rlngTaxPeriod + 3;
                        }
                    }

                    if (venmPayFrequency == DraleRix.Payroll.Enums.PayFrequency.Fortnight &&
                        rlngTaxPeriod == 53)
                    {
                        rlngTaxPeriod = 54;
                    }
                    else if (venmPayFrequency == DraleRix.Payroll.Enums.PayFrequency.FourWeek &&
                             rlngTaxPeriod == 53)
                    {
                        rlngTaxPeriod = 56;
                    }
                }
                else
                {
                    // The month branch uses dtmTaxYearStartNextYear only in the half-yearly test.
                    // For Monthly and Quarterly it gives the same number as the current-year
                    // method.
                    rlngTaxPeriod = vdtmDateToCheck.Month;

                    if (rlngTaxPeriod < 4)
                    {
                        rlngTaxPeriod = rlngTaxPeriod + 9;
                    }
                    else
                    {
                        rlngTaxPeriod = rlngTaxPeriod - 3;
                    }

                    if (vdtmDateToCheck.Day < 6)
                    {
                        rlngTaxPeriod = rlngTaxPeriod == 1 ? 12 : rlngTaxPeriod - 1;
                    }

                    if (venmPayFrequency == DraleRix.Payroll.Enums.PayFrequency.Quarterly &&
                        rlngTaxPeriod % 3 != 0)
                    {
                        if (rlngTaxPeriod % 3 == 2)
                        {
                            rlngTaxPeriod = rlngTaxPeriod + 1;
                        }
                        else
                        {
                            rlngTaxPeriod = rlngTaxPeriod + 2;
                        }
                    }
                    else if (venmPayFrequency == DraleRix.Payroll.Enums.PayFrequency.HalfYearly &&
                             rlngTaxPeriod % 6 != 0)
                    {
                        // Example: with an anchor in April, any date before 6 October of that year
                        // gives 6 and any later date gives 12.
                        if (vdtmDateToCheck < new DateTime(dtmTaxYearStartNextYear.Year, 10, 6))
                        {
                            rlngTaxPeriod = 6;
                        }
                        else
                        {
                            rlngTaxPeriod = 12;
                        }
                    }
                    else if (venmPayFrequency == DraleRix.Payroll.Enums.PayFrequency.Annual)
                    {
                        rlngTaxPeriod = 12;
                    }
                }
            }
            catch (SqlException SQlex)
            {
                throw SQlex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return (retValue);
        }

        /// <summary>
        /// Dispatches on the frequency enum to the company calendar class for that frequency. All
        /// four month-based values use the month calendar, and the enum itself is passed along as
        /// well. Any other value returns false and leaves rdtmPayslipDate unchanged.
        /// </summary>
        public bool GetPreviousPeriodPayslipDate(int vlngPKCompany, DraleRix.Payroll.Enums.PayFrequency venmPayFrequency,
                                                 int vintPayPeriod, ref DateTime rdtmPayslipDate)
        {
            bool retValue = true;
            clsCompanyMonth objCompanyMonth = new clsCompanyMonth();
            clsCompanyWeek objCompanyWeek = new clsCompanyWeek();
            clsCompanyTwoWeek objCompanyTwoWeek = new clsCompanyTwoWeek();
            clsCompanyFourWeek objCompanyFourWeek = new clsCompanyFourWeek();

            try
            {
                switch (venmPayFrequency)
                {
                    case DraleRix.Payroll.Enums.PayFrequency.FourWeek:
                        retValue = objCompanyFourWeek.GetPayslipDateForPreviousFourWeekFromPayPeriod(vlngPKCompany,
                                   vintPayPeriod, venmPayFrequency, ref rdtmPayslipDate);
                        break;

                    case DraleRix.Payroll.Enums.PayFrequency.Fortnight:
                        retValue = objCompanyTwoWeek.GetPayslipDateForPreviousTwoWeekFromPayPeriod(vlngPKCompany,
                                   vintPayPeriod, venmPayFrequency, ref rdtmPayslipDate);
                        break;
                    case DraleRix.Payroll.Enums.PayFrequency.HalfYearly:
                        retValue = objCompanyMonth.GetPayslipDateForPreviousMonthFromPayPeriod(vlngPKCompany,
                                   vintPayPeriod, venmPayFrequency, ref rdtmPayslipDate);
                        break;
                    case DraleRix.Payroll.Enums.PayFrequency.Monthly:
                        retValue = objCompanyMonth.GetPayslipDateForPreviousMonthFromPayPeriod(vlngPKCompany,
                                   vintPayPeriod, venmPayFrequency, ref rdtmPayslipDate);
                        break;
                    case DraleRix.Payroll.Enums.PayFrequency.Quarterly:
                        retValue = objCompanyMonth.GetPayslipDateForPreviousMonthFromPayPeriod(vlngPKCompany,
                                   vintPayPeriod, venmPayFrequency, ref rdtmPayslipDate);
                        break;
                    case DraleRix.Payroll.Enums.PayFrequency.Annual:
                        retValue = objCompanyMonth.GetPayslipDateForPreviousMonthFromPayPeriod(vlngPKCompany,
                                   vintPayPeriod, venmPayFrequency, ref rdtmPayslipDate);
                        break;
                    case DraleRix.Payroll.Enums.PayFrequency.Week:
                        retValue = objCompanyWeek.GetPayslipDateForPreviousWeekFromPayPeriod(vlngPKCompany,
                                   vintPayPeriod, venmPayFrequency, ref rdtmPayslipDate);
                        break;
                    default:
                        retValue = false;
                        break;
                }
            }
            catch (Exception ex)
            {
                // The only catch here is general and just rethrows. Otherwise the result comes
                // straight from the calendar class.
                throw ex;
            }

            return (retValue);
        }

        /// <summary>
        /// Reads the payslip date stored in the company calendar for period vlngPayPeriod.
        /// Week-based lookups that miss step forward to later period numbers. Any description other
        /// than the three week-based ones is treated as a month number.
        /// </summary>
        public bool GetPayslipDateFromPayPeriod(string vstrPayFrequency, int vlngPayPeriod, int vlngPKCompany,
                                                ref DateTime dtmPayDate)
        {
            bool retValue = false;
            clsCompany objCompany = new clsCompany();
            BELNETIX.dstCompany.tblCompanyDataTable dtCompany =
                new BELNETIX.dstCompany.tblCompanyDataTable();
            BELNETIX.dstCompany.tblCompanyRow drCompany;

            clsPay objPay = new clsPay();
            clsCompanyMonth objCompanyMonth = new clsCompanyMonth();
            BELNETIX.dstCompanyMonth.tblCompanyMonthDataTable dtCompanyMonth =
                new BELNETIX.dstCompanyMonth.tblCompanyMonthDataTable();
            BELNETIX.dstCompanyMonth.tblCompanyMonthRow drCompanyMonth;

            clsCompanyWeek objCompanyWeek = new clsCompanyWeek();
            BELNETIX.dstCompanyWeek.tblCompanyWeekDataTable dtCompanyWeek =
                new BELNETIX.dstCompanyWeek.tblCompanyWeekDataTable();
            BELNETIX.dstCompanyWeek.tblCompanyWeekRow drCompanyWeek;

            clsCompanyTwoWeek objCompanyTwoWeek = new clsCompanyTwoWeek();
            BELNETIX.dstCompanyTwoWeek.tblCompanyTwoWeekDataTable dtCompanyTwoWeek =
                new BELNETIX.dstCompanyTwoWeek.tblCompanyTwoWeekDataTable();
            BELNETIX.dstCompanyTwoWeek.tblCompanyTwoWeekRow drCompanyTwoWeek;

            clsCompanyFourWeek objCompanyFourWeek = new clsCompanyFourWeek();
            BELNETIX.dstCompanyFourWeek.tblCompanyFourWeekDataTable dtCompanyFourWeek =
                new BELNETIX.dstCompanyFourWeek.tblCompanyFourWeekDataTable();
            BELNETIX.dstCompanyFourWeek.tblCompanyFourWeekRow drCompanyFourWeek;

            int intCountLoop = 0;

            try
            {
                // An empty description returns false without any lookup.
                if (vstrPayFrequency != "")
                {
                    if (vstrPayFrequency == "Weekly")
                    {
                        if (objCompanyWeek.GetCompanyWeekByCompanyWeekNumber(ref dtCompanyWeek,
                                                              vlngPKCompany, vlngPayPeriod) == true)
                        {
                            // Reading row 0 relies on a true lookup result meaning a row was
                            // found.
                            drCompanyWeek = dtCompanyWeek[0];
                            dtmPayDate = drCompanyWeek.dtmPayDate;
                            retValue = true;
                        }
                        else
                        {
                            retValue = false;
                        }
                    }
                    else if (vstrPayFrequency == "2-weekly")
                    {
                        if (objCompanyTwoWeek.GetCompanyTwoWeekByCompanyWeekNumber(ref dtCompanyTwoWeek,
                                                    vlngPKCompany, vlngPayPeriod) == true)
                        {
                            drCompanyTwoWeek = dtCompanyTwoWeek[0];
                            dtmPayDate = drCompanyTwoWeek.dtmPayDate;
                            retValue = true;
                        }
                        else
                        {
                            // A 2-weekly miss retries the next number once. A period such as 3
                            // with no row of its own resolves to the row stored for 4.
                            vlngPayPeriod = vlngPayPeriod + 1;
                            if (objCompanyTwoWeek.GetCompanyTwoWeekByCompanyWeekNumber(ref dtCompanyTwoWeek,
                                                    vlngPKCompany, vlngPayPeriod) == true)
                            {
                                drCompanyTwoWeek = dtCompanyTwoWeek[0];
                                dtmPayDate = drCompanyTwoWeek.dtmPayDate;
                                retValue = true;
                            }
                            else
                            {
                                retValue = false;
                            }
                        }
                    }
                    else if (vstrPayFrequency == "4-weekly")
                    {
                        if (objCompanyFourWeek.GetCompanyFourWeekByCompanyWeekNumber(ref dtCompanyFourWeek,
                                                    vlngPKCompany, vlngPayPeriod) == true)
                        {
                            drCompanyFourWeek = dtCompanyFourWeek[0];
                            dtmPayDate = drCompanyFourWeek.dtmPayDate;
                            retValue = true;
                        }
                        else
                        {
                            retValue = false;

                            // Four-weekly misses try up to four further numbers and stop at the
                            // first hit. Example: period 5 with no row tries 6, 7, 8 and 9; if
                            // none exists the result is false and dtmPayDate is unchanged.
                            do
                            {
                                intCountLoop = intCountLoop + 1;
                                vlngPayPeriod = vlngPayPeriod + 1;

                                if (objCompanyFourWeek.GetCompanyFourWeekByCompanyWeekNumber(ref dtCompanyFourWeek,
                                                        vlngPKCompany, vlngPayPeriod) == true)
                                {
                                    drCompanyFourWeek = dtCompanyFourWeek[0];
                                    dtmPayDate = drCompanyFourWeek.dtmPayDate;
                                    retValue = true;
                                }
                                else
                                {
                                    retValue = false;
                                }
                            }
                            while (!retValue && intCountLoop < 4);
                        }
                    }
                    else
                    {
                        // This branch takes Monthly, Quarterly, Half-Yearly, Annual and any other
                        // non-empty description, and all of them read the month table.
                        if (objCompanyMonth.GetCompanyMonthByCompanyMonthNumber(ref dtCompanyMonth,
                                                vlngPKCompany, vlngPayPeriod) == true)
                        {
                            drCompanyMonth = dtCompanyMonth[0];
                            dtmPayDate = drCompanyMonth.dtmPayDate;
                            retValue = true;
                        }
                        else
                        {
                            retValue = false;
                        }
                    }
                }
                else
                {
                    retValue = false;
                }
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        /// <summary>
        /// Reads start and end dates from the company calendar row for vintPeriodNumber, with no
        /// arithmetic. Only Weekly, 2-weekly, 4-weekly and Monthly have cases. Any other
        /// description leaves the dates as passed and returns true.
        /// </summary>
        public bool GetStartAndEndOfPayPeriod(int vintPKCompany, int vintPeriodNumber, string strPayFrequency,
                                              ref DateTime dtmStartDate, ref DateTime dtmEndDate)
        {
            bool retValue = true;
            BELNETIX.dstLUPayFrequency.tblLUPayFrequencyDataTable dtLUPayFrequency 
                = new BELNETIX.dstLUPayFrequency.tblLUPayFrequencyDataTable();
            clsLUPayFrequency objLUPayFrequency = new clsLUPayFrequency();
            clsCompanyMonth objCompanyMonth = new clsCompanyMonth();
            BELNETIX.dstCompanyMonth.tblCompanyMonthDataTable dtCompanyMonth =
                new BELNETIX.dstCompanyMonth.tblCompanyMonthDataTable();

            clsCompanyWeek objCompanyWeek = new clsCompanyWeek();
            BELNETIX.dstCompanyWeek.tblCompanyWeekDataTable dtCompanyWeek =
                new BELNETIX.dstCompanyWeek.tblCompanyWeekDataTable();

            clsCompanyTwoWeek objCompanyTwoWeek = new clsCompanyTwoWeek();
            BELNETIX.dstCompanyTwoWeek.tblCompanyTwoWeekDataTable dtCompanyTwoWeek =
                new BELNETIX.dstCompanyTwoWeek.tblCompanyTwoWeekDataTable();

            clsCompanyFourWeek objCompanyFourWeek = new clsCompanyFourWeek();
            BELNETIX.dstCompanyFourWeek.tblCompanyFourWeekDataTable dtCompanyFourWeek =
                new BELNETIX.dstCompanyFourWeek.tblCompanyFourWeekDataTable();

            try
            {
                switch (strPayFrequency)
                {
                    case "Weekly":
                        if (objCompanyWeek.GetCompanyWeekByCompanyWeekNumber(
                            ref dtCompanyWeek, vintPKCompany, vintPeriodNumber) == true)
                        {
                            // Row 0 is read only after the lookup reports success.
                            dtmStartDate = dtCompanyWeek[0].dtmWeekStartDate;
                            dtmEndDate = dtCompanyWeek[0].dtmWeekEndDate;
                        }
                        else
                        {
                            // A missing row returns false with both dates unchanged.
                            retValue = false;
                        }

                        break;

                    case "2-weekly":
                        if (objCompanyTwoWeek.GetCompanyTwoWeekByCompanyWeekNumber(
                            ref dtCompanyTwoWeek, vintPKCompany, vintPeriodNumber) == true)
                        {
                            dtmStartDate = dtCompanyTwoWeek[0].dtmWeekStartDate;
                            dtmEndDate = dtCompanyTwoWeek[0].dtmWeekEndDate;
                        }
                        else
                        {
                            retValue = false;
                        }

                        break;

                    case "4-weekly":
                        if (objCompanyFourWeek.GetCompanyFourWeekByCompanyWeekNumber(
                            ref dtCompanyFourWeek, vintPKCompany, vintPeriodNumber) == true)
                        {
                            dtmStartDate = dtCompanyFourWeek[0].dtmWeekStartDate;
                            dtmEndDate = dtCompanyFourWeek[0].dtmWeekEndDate;
                        }
                        else
                        {
                            retValue = false;
                        }
                        break;

                    case "Monthly":
                        if (objCompanyMonth.GetCompanyMonthByCompanyMonthNumber(
                            ref dtCompanyMonth, vintPKCompany, vintPeriodNumber) == true)
                        {
                            dtmStartDate = dtCompanyMonth[0].dtmMonthStartDate;
                            dtmEndDate = dtCompanyMonth[0].dtmMonthEndDate;
                        }
                        else
                        {
                            retValue = false;
                        }

                        break;
                }
            }
            catch (SqlException)
            {
                retValue = false;
                throw;
            }
            catch (Exception)
            {
                retValue = false;
                throw;
            }
            return (retValue);
        }

        /// <summary>
        /// Same as the overload above, plus the payslip date from the same row and a payslip-period
        /// start counted back from it.
        /// </summary>
        public bool GetStartAndEndOfPayPeriod(int vintPKCompany, int vintPeriodNumber, string strPayFrequency,
                                              ref DateTime dtmStartDate, ref DateTime dtmEndDate,
                                              ref DateTime rdtmPayslipDateStart, ref DateTime dtmPayslipDate)
        {
            bool retValue = true;
            BELNETIX.dstLUPayFrequency.tblLUPayFrequencyDataTable dtLUPayFrequency 
                = new BELNETIX.dstLUPayFrequency.tblLUPayFrequencyDataTable();
            clsLUPayFrequency objLUPayFrequency = new clsLUPayFrequency();
            clsCompanyMonth objCompanyMonth = new clsCompanyMonth();
            BELNETIX.dstCompanyMonth.tblCompanyMonthDataTable dtCompanyMonth =
                new BELNETIX.dstCompanyMonth.tblCompanyMonthDataTable();

            clsCompanyWeek objCompanyWeek = new clsCompanyWeek();
            BELNETIX.dstCompanyWeek.tblCompanyWeekDataTable dtCompanyWeek =
                new BELNETIX.dstCompanyWeek.tblCompanyWeekDataTable();

            clsCompanyTwoWeek objCompanyTwoWeek = new clsCompanyTwoWeek();
            BELNETIX.dstCompanyTwoWeek.tblCompanyTwoWeekDataTable dtCompanyTwoWeek =
                new BELNETIX.dstCompanyTwoWeek.tblCompanyTwoWeekDataTable();

            clsCompanyFourWeek objCompanyFourWeek = new clsCompanyFourWeek();
            BELNETIX.dstCompanyFourWeek.tblCompanyFourWeekDataTable dtCompanyFourWeek =
                new BELNETIX.dstCompanyFourWeek.tblCompanyFourWeekDataTable();

            int intDaysInMonth = 0;

            try
            {
                switch (strPayFrequency)
                {
                    case "Weekly":
                        if (objCompanyWeek.GetCompanyWeekByCompanyWeekNumber(
                            ref dtCompanyWeek, vintPKCompany, vintPeriodNumber) == true)
                        {
                            dtmStartDate = dtCompanyWeek[0].dtmWeekStartDate;
                            dtmEndDate = dtCompanyWeek[0].dtmWeekEndDate;

                            dtmPayslipDate = dtCompanyWeek[0].dtmPayDate;
                            // Six days back makes a 7-day span ending on the pay date, independent
                            // of the row's own start date.
                            rdtmPayslipDateStart = dtmPayslipDate.AddDays(-6);
                        }
                        else
                        {
                            retValue = false;
                        }

                        break;

                    case "2-weekly":
                        if (objCompanyTwoWeek.GetCompanyTwoWeekByCompanyWeekNumber(
                            ref dtCompanyTwoWeek, vintPKCompany, vintPeriodNumber) == true)
                        {
                            dtmStartDate = dtCompanyTwoWeek[0].dtmWeekStartDate;
                            dtmEndDate = dtCompanyTwoWeek[0].dtmWeekEndDate;

                            dtmPayslipDate = dtCompanyTwoWeek[0].dtmPayDate;
                            // Thirteen days back: a 14-day span ending on the pay date.
                            rdtmPayslipDateStart = dtmPayslipDate.AddDays(-13);
                        }
                        else
                        {
                            retValue = false;
                        }

                        break;

                    case "4-weekly":
                        if (objCompanyFourWeek.GetCompanyFourWeekByCompanyWeekNumber(
                            ref dtCompanyFourWeek, vintPKCompany, vintPeriodNumber) == true)
                        {
                            dtmStartDate = dtCompanyFourWeek[0].dtmWeekStartDate;
                            dtmEndDate = dtCompanyFourWeek[0].dtmWeekEndDate;

                            dtmPayslipDate = dtCompanyFourWeek[0].dtmPayDate;
                            // Twenty-seven days back: a 28-day span ending on the pay date.
                            rdtmPayslipDateStart = dtmPayslipDate.AddDays(-27);
                        }
                        else
                        {
                            retValue = false;
                        }
                        break;

                    case "Monthly":
                        if (objCompanyMonth.GetCompanyMonthByCompanyMonthNumber(
                            ref dtCompanyMonth, vintPKCompany, vintPeriodNumber) == true)
                        {
                            dtmStartDate = dtCompanyMonth[0].dtmMonthStartDate;
                            dtmEndDate = dtCompanyMonth[0].dtmMonthEndDate;

                            dtmPayslipDate = dtCompanyMonth[0].dtmPayDate;
                            // The pay month's length minus one is subtracted. Example: pay date 30
                            // June gives 1 June, while 25 June gives 27 May, since 25 June less 29
                            // days is 27 May.
                            intDaysInMonth = (DateTime.DaysInMonth(dtmPayslipDate.Year,
                                              dtmPayslipDate.Month));
                            rdtmPayslipDateStart = dtmPayslipDate.AddDays(-intDaysInMonth + 1);
                        }
                        else
                        {
                            retValue = false;
                        }

                        break;
                }
            }
            catch (SqlException)
            {
                retValue = false;
                throw;
            }
            catch (Exception)
            {
                retValue = false;
                throw;
            }
            return (retValue);
        }

        /// <summary>
        /// Three-date variant: start, end and payslip date from the calendar row, without a
        /// payslip-period start.
        /// </summary>
        public bool GetStartAndEndOfPayPeriod(int vintPKCompany, int vintPeriodNumber, 
                                              string strPayFrequency,
                                              ref DateTime dtmStartDate, ref DateTime dtmEndDate,
                                              ref DateTime dtmPayslipDate)
        {
            bool retValue = true;
            BELNETIX.dstLUPayFrequency.tblLUPayFrequencyDataTable dtLUPayFrequency 
                = new BELNETIX.dstLUPayFrequency.tblLUPayFrequencyDataTable();
            clsLUPayFrequency objLUPayFrequency = new clsLUPayFrequency();
            clsCompanyMonth objCompanyMonth = new clsCompanyMonth();
            BELNETIX.dstCompanyMonth.tblCompanyMonthDataTable dtCompanyMonth =
                new BELNETIX.dstCompanyMonth.tblCompanyMonthDataTable();

            clsCompanyWeek objCompanyWeek = new clsCompanyWeek();
            BELNETIX.dstCompanyWeek.tblCompanyWeekDataTable dtCompanyWeek =
                new BELNETIX.dstCompanyWeek.tblCompanyWeekDataTable();

            clsCompanyTwoWeek objCompanyTwoWeek = new clsCompanyTwoWeek();
            BELNETIX.dstCompanyTwoWeek.tblCompanyTwoWeekDataTable dtCompanyTwoWeek =
                new BELNETIX.dstCompanyTwoWeek.tblCompanyTwoWeekDataTable();

            clsCompanyFourWeek objCompanyFourWeek = new clsCompanyFourWeek();
            BELNETIX.dstCompanyFourWeek.tblCompanyFourWeekDataTable dtCompanyFourWeek =
                new BELNETIX.dstCompanyFourWeek.tblCompanyFourWeekDataTable();

            try
            {
                switch (strPayFrequency)
                {
                    case "Weekly":
                        if (objCompanyWeek.GetCompanyWeekByCompanyWeekNumber(
                            ref dtCompanyWeek, vintPKCompany, vintPeriodNumber) == true)
                        {
                            dtmStartDate = dtCompanyWeek[0].dtmWeekStartDate;
                            dtmEndDate = dtCompanyWeek[0].dtmWeekEndDate;
                            dtmPayslipDate = dtCompanyWeek[0].dtmPayDate;
                        }
                        else
                        {
                            retValue = false;
                        }

                        break;

                    case "2-weekly":
                        if (objCompanyTwoWeek.GetCompanyTwoWeekByCompanyWeekNumber(
                            ref dtCompanyTwoWeek, vintPKCompany, vintPeriodNumber) == true)
                        {
                            dtmStartDate = dtCompanyTwoWeek[0].dtmWeekStartDate;
                            dtmEndDate = dtCompanyTwoWeek[0].dtmWeekEndDate;
                            dtmPayslipDate = dtCompanyTwoWeek[0].dtmPayDate;
                        }
                        else
                        {
                            retValue = false;
                        }

                        break;

                    case "4-weekly":
                        if (objCompanyFourWeek.GetCompanyFourWeekByCompanyWeekNumber(
                            ref dtCompanyFourWeek, vintPKCompany, vintPeriodNumber) == true)
                        {
                            dtmStartDate = dtCompanyFourWeek[0].dtmWeekStartDate;
                            dtmEndDate = dtCompanyFourWeek[0].dtmWeekEndDate;
                            dtmPayslipDate = dtCompanyFourWeek[0].dtmPayDate;
                        }
                        else
                        {
                            retValue = false;
                        }

                        break;

                    case "Monthly":
                        if (objCompanyMonth.GetCompanyMonthByCompanyMonthNumber(
                            ref dtCompanyMonth, vintPKCompany, vintPeriodNumber) == true)
                        {
                            dtmStartDate = dtCompanyMonth[0].dtmMonthStartDate;
                            dtmEndDate = dtCompanyMonth[0].dtmMonthEndDate;
                            dtmPayslipDate = dtCompanyMonth[0].dtmPayDate;
                        }
                        else
                        {
                            retValue = false;
                        }

                        break;
                }
            }
            catch (SqlException)
            {
                retValue = false;
                throw;
            }
            catch (Exception)
            {
                retValue = false;
                throw;
            }
            return (retValue);
        }

        /// <summary>
        /// Gets period dates that may fall in the next tax year. Current-year requests go to the
        /// calendar overload unchanged. Next-year requests fetch a fixed base row (week 53,
        /// two-week 54, four-week 56 or month 12) and move its dates forward by the distance from
        /// that base number.
        /// </summary>
        public bool GetStartAndEndOfPayPeriodMultiTaxYear(bool blnNextTaxYear, int vintPKCompany, int vintPeriodNumber,
                                                          string strPayFrequency,
                                                          ref DateTime rdtmStartDate, ref DateTime rdtmEndDate,
                                                          ref DateTime rdtmPayslipDateStart, 
                                                          ref DateTime rdtmPayslipDate)
        {
            bool retValue = true;
            BELNETIX.dstLUPayFrequency.tblLUPayFrequencyDataTable dtLUPayFrequency 
                = new BELNETIX.dstLUPayFrequency.tblLUPayFrequencyDataTable();
            clsLUPayFrequency objLUPayFrequency = new clsLUPayFrequency();
            clsCompanyMonth objCompanyMonth = new clsCompanyMonth();
            BELNETIX.dstCompanyMonth.tblCompanyMonthDataTable dtCompanyMonth =
                new BELNETIX.dstCompanyMonth.tblCompanyMonthDataTable();

            clsCompanyWeek objCompanyWeek = new clsCompanyWeek();
            BELNETIX.dstCompanyWeek.tblCompanyWeekDataTable dtCompanyWeek =
                new BELNETIX.dstCompanyWeek.tblCompanyWeekDataTable();

            clsCompanyTwoWeek objCompanyTwoWeek = new clsCompanyTwoWeek();
            BELNETIX.dstCompanyTwoWeek.tblCompanyTwoWeekDataTable dtCompanyTwoWeek =
                new BELNETIX.dstCompanyTwoWeek.tblCompanyTwoWeekDataTable();

            clsCompanyFourWeek objCompanyFourWeek = new clsCompanyFourWeek();
            BELNETIX.dstCompanyFourWeek.tblCompanyFourWeekDataTable dtCompanyFourWeek =
                new BELNETIX.dstCompanyFourWeek.tblCompanyFourWeekDataTable();

            int intDiffWeeks = 0;
            int intDiffMonth = 0;

            try
            {
                // The current-year path returns the calendar lookup's result.
                if (blnNextTaxYear == false)
                {
                    retValue = GetStartAndEndOfPayPeriod(vintPKCompany, vintPeriodNumber, strPayFrequency,
                                              ref rdtmStartDate, ref rdtmEndDate, 
                                              ref rdtmPayslipDateStart, ref rdtmPayslipDate);

                    return (retValue);
                }

                // Past the early return only next-year requests remain, so each case fetches its
                // base row, not vintPeriodNumber. Quarterly, Half-Yearly, Annual and unknown
                // descriptions match no case and return true with the dates unchanged.
                switch (strPayFrequency)
                {
                    case "Weekly":
                        if (blnNextTaxYear == true)
                            retValue = objCompanyWeek.GetCompanyWeekByCompanyWeekNumber(
                                        ref dtCompanyWeek, vintPKCompany, 53);
                        else
                            retValue = objCompanyWeek.GetCompanyWeekByCompanyWeekNumber(
                                        ref dtCompanyWeek, vintPKCompany, vintPeriodNumber);

                        if (retValue == true)
                        {
                            rdtmStartDate = dtCompanyWeek[0].dtmWeekStartDate;
                            rdtmEndDate = dtCompanyWeek[0].dtmWeekEndDate;
                            rdtmPayslipDate = dtCompanyWeek[0].dtmPayDate;

                            // Periods beyond the base move all three dates by whole weeks.
                            // Example: period 55 is 2 past 53, so every date moves 14 days. Period
                            // 53 or lower uses the base row's dates as stored.
                            if (vintPeriodNumber > 53)
                            {
                                intDiffWeeks = vintPeriodNumber - 53;
                                rdtmStartDate = rdtmStartDate.AddDays(intDiffWeeks * 7);
                                rdtmEndDate = rdtmEndDate.AddDays(intDiffWeeks * 7);
                                rdtmPayslipDate = rdtmPayslipDate.AddDays(intDiffWeeks * 7);
                            }

                            // The payslip-period start is taken after any shift, so it follows the
                            // moved pay date.
                            rdtmPayslipDateStart = rdtmPayslipDate.AddDays(-6);
                        }
                        break;

                    case "2-weekly":
                        if (blnNextTaxYear == true)
                            retValue = objCompanyTwoWeek.GetCompanyTwoWeekByCompanyWeekNumber(
                                        ref dtCompanyTwoWeek, vintPKCompany, 54);
                        else
                            retValue = objCompanyTwoWeek.GetCompanyTwoWeekByCompanyWeekNumber(
                                        ref dtCompanyTwoWeek, vintPKCompany, vintPeriodNumber);

                        if (retValue == true)
                        {
                            rdtmStartDate = dtCompanyTwoWeek[0].dtmWeekStartDate;
                            rdtmEndDate = dtCompanyTwoWeek[0].dtmWeekEndDate;
                            rdtmPayslipDate = dtCompanyTwoWeek[0].dtmPayDate;

                            // Period numbers here count weeks, so each number past 54 moves 7
                            // days. Period 56 is 2 past 54 and moves 14 days, one fortnight.
                            if (vintPeriodNumber > 54)
                            {
                                intDiffWeeks = vintPeriodNumber - 54;
                                rdtmStartDate = rdtmStartDate.AddDays(intDiffWeeks * 7);
                                rdtmEndDate = rdtmEndDate.AddDays(intDiffWeeks * 7);
                                rdtmPayslipDate = rdtmPayslipDate.AddDays(intDiffWeeks * 7);
                            }

                            rdtmPayslipDateStart = rdtmPayslipDate.AddDays(-13);
                        }
                        break;

                    case "4-weekly":
                        if (blnNextTaxYear == true)
                            retValue = objCompanyFourWeek.GetCompanyFourWeekByCompanyWeekNumber(
                                        ref dtCompanyFourWeek, vintPKCompany, 56);
                        else
                            retValue = objCompanyFourWeek.GetCompanyFourWeekByCompanyWeekNumber(
                                        ref dtCompanyFourWeek, vintPKCompany, vintPeriodNumber);

                        if (retValue == true)
                        {
                            rdtmStartDate = dtCompanyFourWeek[0].dtmWeekStartDate;
                            rdtmEndDate = dtCompanyFourWeek[0].dtmWeekEndDate;
                            rdtmPayslipDate = dtCompanyFourWeek[0].dtmPayDate;

                            // Example: period 60 is 4 past 56, a 28-day move.
                            if (vintPeriodNumber > 56)
                            {
                                intDiffWeeks = vintPeriodNumber - 56;
                                rdtmStartDate = rdtmStartDate.AddDays(intDiffWeeks * 7);
                                rdtmEndDate = rdtmEndDate.AddDays(intDiffWeeks * 7);
                                rdtmPayslipDate = rdtmPayslipDate.AddDays(intDiffWeeks * 7);
                            }

                            rdtmPayslipDateStart = rdtmPayslipDate.AddDays(-27);
                        }
                        break;

                    case "Monthly":
                        if (blnNextTaxYear == true)
                            retValue = objCompanyMonth.GetCompanyMonthByCompanyMonthNumber(
                                        ref dtCompanyMonth, vintPKCompany, 12);
                        else
                            retValue = objCompanyMonth.GetCompanyMonthByCompanyMonthNumber(
                                        ref dtCompanyMonth, vintPKCompany, vintPeriodNumber);

                        if (retValue == true)
                        {
                            rdtmStartDate = dtCompanyMonth[0].dtmMonthStartDate;
                            rdtmEndDate = dtCompanyMonth[0].dtmMonthEndDate;
                            rdtmPayslipDate = dtCompanyMonth[0].dtmPayDate;

                            // Month periods shift by months instead. Period 14 is 2 past 12, so
                            // all three dates move two months, and AddMonths clamps any day that
                            // the target month lacks.
                            if (vintPeriodNumber > 12)
                            {
                                intDiffMonth = vintPeriodNumber - 12;
                                rdtmStartDate = rdtmStartDate.AddMonths(intDiffMonth);
                                rdtmEndDate = rdtmEndDate.AddMonths(intDiffMonth);
                                rdtmPayslipDate = rdtmPayslipDate.AddMonths(intDiffMonth);
                            }

                            // intDiffMonth now holds the pay month's length. The start is the pay
                            // date less that length plus one; for example, 30 June gives 1 June.
                            intDiffMonth = (DateTime.DaysInMonth(rdtmPayslipDate.Year, 
                                              rdtmPayslipDate.Month));
                            rdtmPayslipDateStart = rdtmPayslipDate.AddDays(-intDiffMonth + 1);
                        }
                        break;
                }
            }
            catch (SqlException)
            {
                retValue = false;
                throw;
            }
            catch (Exception)
            {
                retValue = false;
                throw;
            }
            return (retValue);
        }

        /// <summary>
        /// Chooses how to find a payslip date. Dates up to one year after the tax year start use
        /// the stored period lookup. Later dates use the next-row search for week-based
        /// frequencies, or the company's monthly payslip rule for everything else.
        /// </summary>
        public bool GetPayslipDateFromPayPeriodMultiTaxYear(DateTime dtmPeriodDate, 
                                                            string vstrPayFrequency, 
                                                            int vlngPayPeriod, int vlngPKCompany,
                                                            ref DateTime dtmPayDate, 
                                                            ref List<clsBLLMessage> lsBLLMessages)
        {
            bool retValue = true;
            clsBLLMessage obClsBLLMessage = new clsBLLMessage();
            DraleRix.Generic.clsDate objDate = new DraleRix.Generic.clsDate();

            try
            {
                if (vstrPayFrequency == "Weekly" ||
                    vstrPayFrequency == "2-weekly" ||
                    vstrPayFrequency == "4-weekly")
                {
                    // The test is strictly greater, so a date exactly one year after
                    // dtmTaxYearStart still uses the period-number lookup.
                    if (dtmPeriodDate > DraleRix.Payroll.clsConstTaxYear.dtmTaxYearStart.AddYears(1))
                    {
                        // On this path vlngPayPeriod is not consulted; the date alone finds the
                        // calendar pay date.
                        retValue = GetNextPayslipDate(vlngPKCompany, vstrPayFrequency, dtmPeriodDate, ref dtmPayDate);
                    }
                    else
                    {
                        retValue = GetPayslipDateFromPayPeriod(vstrPayFrequency, vlngPayPeriod, vlngPKCompany, ref dtmPayDate);
                    }
                }
                else
                {
                    // The company row is loaded before the date test, so every month-based call
                    // reads the company, even when the stored lookup is used.
                    BELNETIX.dstCompany.tblCompanyRow drCompany = GetCompanyRow(vlngPKCompany);

                    if (dtmPeriodDate > DraleRix.Payroll.clsConstTaxYear.dtmTaxYearStart.AddYears(1))
                    {
                        if (drCompany.lngenmMonthlyPayslipDateSetting == 
                            (int)DraleRix.Payroll.Enums.MonthlyPayslipDateSetting.WeekInMonthAndDayOfWeek)
                        {
                            // The company's week-in-month and day-of-week settings are cast to the
                            // calendar enums and passed with dtmPeriodDate to the date helper.
                            dtmPayDate = objDate.GetDateOfSpecifiedWeekAndDayInTheWeekOfThatMonth(
                            (DraleRix.Payroll.Calendar.Enums.WeekInMonth)drCompany.lngenmWeekInMonth,
                            (DraleRix.Payroll.Calendar.Enums.DayOfWeek)drCompany.lngenmDayOfWeek,
                            dtmPeriodDate);
                        }
                        else if (drCompany.lngenmMonthlyPayslipDateSetting == 
                            (int)DraleRix.Payroll.Enums.MonthlyPayslipDateSetting.DayOfMonth)
                        {
                            // Builds the date from dtmPeriodDate's year and month and the
                            // company's lngDayOfMonth. A day the month lacks, such as 31 in June,
                            // makes the DateTime constructor throw ArgumentOutOfRangeException,
                            // which the catch rethrows.
                            dtmPayDate = new DateTime(dtmPeriodDate.Year, dtmPeriodDate.Month, drCompany.lngDayOfMonth);
                        }
                        else if (drCompany.lngenmMonthlyPayslipDateSetting == 
                            (int)DraleRix.Payroll.Enums.MonthlyPayslipDateSetting.LastDayOfMonth)
                        {
                            dtmPayDate = objDate.GetDateOfLastDayOfTheMonth(dtmPeriodDate);
                        }
                        else
                        {
                            // With no recognised setting, a critical message naming the company
                            // goes into lsBLLMessages. dtmPayDate is left as passed and the method
                            // still returns true, so callers must inspect the list.
                            obClsBLLMessage.MessageTitle = ("Calendar Date Settings");
                            obClsBLLMessage.MessageDescription = (
                               "Monthly calendar date settings are missing for company " +
                               drCompany.strCompanyName + ".");
                            obClsBLLMessage.MessageLocation = "Company Maintenance > Calendar";
                            obClsBLLMessage.MessageType = clsEnum.enmMessageType.Critical;
                            lsBLLMessages.Add(obClsBLLMessage);
                        }
                    }
                    else
                    {
                        retValue = GetPayslipDateFromPayPeriod(vstrPayFrequency, vlngPayPeriod, vlngPKCompany, ref dtmPayDate);
                    }
                }
            }
            catch (Exception ex)
            {
                retValue = false;
                throw ex;
            }

            return (retValue);
        }

        /// <summary>
        /// Returns the company row for vlngPKCompany. When the lookup reports failure, it returns
        /// the blank row made by NewtblCompanyRow, which was never added to a table, so callers get
        /// a row either way, never null.
        /// </summary>
        private BELNETIX.dstCompany.tblCompanyRow GetCompanyRow(int vlngPKCompany)
        {
            bool retValue = true;
            clsCompany objCompany = new clsCompany();
            BELNETIX.dstCompany.tblCompanyDataTable dtCompany =
                new BELNETIX.dstCompany.tblCompanyDataTable();
            BELNETIX.dstCompany.tblCompanyRow drCompany = dtCompany.NewtblCompanyRow();

            try
            {
                retValue = objCompany.GetCompanyRow(vlngPKCompany, ref dtCompany);

                if (retValue == true)
                {
                    drCompany = dtCompany[0];
                }
            }
            catch (SqlException SQlex)
            {
                throw SQlex;
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return (drCompany);
        }

        /// <summary>
        /// Finds the calendar pay date that GetNext...RowByDate returns for vdtmDate. With no such
        /// row, week-based frequencies project from the last stored row by a week count measured
        /// from the next tax year start. Month-based ones add 1, 3, 6 or 12 months to vdtmDate.
        /// There is no catch, so exceptions pass straight out.
        /// </summary>
        public bool GetNextPayslipDate(int intPKCompany, string strPayFrequency, DateTime vdtmDate,
                                       ref DateTime rdtmPayslipDate)
        {
            bool retValue = true;
            int intIncrement = 1;
            DraleRix.Generic.clsDate objDate = new DraleRix.Generic.clsDate();

            clsCompanyMonth objCompanyMonth = new clsCompanyMonth();
            clsCompanyWeek objCompanyWeek = new clsCompanyWeek();
            clsCompanyTwoWeek objCompanyTwoWeek = new clsCompanyTwoWeek();
            clsCompanyFourWeek objCompanyFourWeek = new clsCompanyFourWeek();
            BELNETIX.dstCompanyMonth.tblCompanyMonthDataTable dtCompanyMonth =
                new BELNETIX.dstCompanyMonth.tblCompanyMonthDataTable();
            BELNETIX.dstCompanyWeek.tblCompanyWeekDataTable dtCompanyWeek =
                new BELNETIX.dstCompanyWeek.tblCompanyWeekDataTable();
            BELNETIX.dstCompanyTwoWeek.tblCompanyTwoWeekDataTable dtCompanyTwoWeek =
                new BELNETIX.dstCompanyTwoWeek.tblCompanyTwoWeekDataTable();
            BELNETIX.dstCompanyFourWeek.tblCompanyFourWeekDataTable dtCompanyFourWeek =
                new BELNETIX.dstCompanyFourWeek.tblCompanyFourWeekDataTable();

            // Preset to the input date, so an unrecognised description returns true with the date
            // unchanged.
            rdtmPayslipDate = vdtmDate;

            switch (strPayFrequency)
            {
                case "Weekly":
                    // A true result with zero rows counts as a miss, the same as a false result.
                    retValue = objCompanyWeek.GetNextCompanyWeekRowByDate(intPKCompany, vdtmDate, ref dtCompanyWeek);

                    if (retValue == true)
                    {
                        if (dtCompanyWeek.Rows.Count > 0)
                        {
                            rdtmPayslipDate = dtCompanyWeek[0].dtmPayDate;
                        }
                        else
                        {
                            retValue = false;
                        }
                    }
                    if (!retValue)
                    {
                        // The next line overwrites this bool, so the outcome rests on the
                        // increment step. Row 0 of dtCompanyWeek is then read as the projection
                        // base.
                        retValue = objCompanyWeek.GetLastCompanyWeekRowByDate(intPKCompany, vdtmDate, ref dtCompanyWeek);
                        // intIncrement becomes the week count from dtmTaxYearStart plus one year
                        // to vdtmDate. Example: 20 days after that start gives 3, so the result is
                        // the last stored pay date plus 21 days.
                        retValue = GetTaxWMForNextYearFromPayslipDate(vdtmDate, DraleRix.Payroll.clsConstTaxYear.dtmTaxYearStart.AddYears(1),
                                                           DraleRix.Payroll.Enums.PayFrequency.Week, ref intIncrement);

                        if (retValue)
                        {
                            rdtmPayslipDate = dtCompanyWeek[0].dtmPayDate.AddDays(7 * intIncrement);
                        }
                    }
                    break;

                case "2-weekly":
                    retValue = objCompanyTwoWeek.GetNextCompanyTwoWeekRowByDate(intPKCompany, vdtmDate, ref dtCompanyTwoWeek);

                    if (retValue == true)
                    {
                        if (dtCompanyTwoWeek.Rows.Count > 0)
                        {
                            rdtmPayslipDate = dtCompanyTwoWeek[0].dtmPayDate;
                        }
                        else
                        {
                            retValue = false;
                        }
                    }

                    if (!retValue)
                    {
                        retValue = objCompanyTwoWeek.GetLastCompanyTwoWeekRowByDate(intPKCompany, vdtmDate, ref dtCompanyTwoWeek);
                        // Fortnight rounding makes the increment even. Example: 20 days gives 3,
                        // raised to 4, so the step is 28 days.
                        retValue = GetTaxWMForNextYearFromPayslipDate(vdtmDate, DraleRix.Payroll.clsConstTaxYear.dtmTaxYearStart.AddYears(1),
                                                          DraleRix.Payroll.Enums.PayFrequency.Fortnight, ref intIncrement);

                        if (retValue)
                        {
                            rdtmPayslipDate = dtCompanyTwoWeek[0].dtmPayDate.AddDays(7 * intIncrement);
                        }
                    }
                    break;

                case "4-weekly":
                    retValue = objCompanyFourWeek.GetNextCompanyFourWeekRowByDate(intPKCompany, vdtmDate, ref dtCompanyFourWeek);

                    if (retValue == true)
                    {
                        if (dtCompanyFourWeek.Rows.Count > 0)
                        {
                            rdtmPayslipDate = dtCompanyFourWeek[0].dtmPayDate;
                        }
                        else
                        {
                            retValue = false;
                        }
                    }

                    if (!retValue)
                    {
                        retValue = objCompanyFourWeek.GetLastCompanyFourWeekRowByDate(intPKCompany, vdtmDate, 
                                                                                      ref dtCompanyFourWeek);
                        // Four-week rounding: 10 days gives 2, raised to 4, a 28-day step, and 30
                        // days gives 5, raised to 8, a 56-day step.
                        retValue = GetTaxWMForNextYearFromPayslipDate(vdtmDate, 
                                                          DraleRix.Payroll.clsConstTaxYear.dtmTaxYearStart.AddYears(1),
                                                          DraleRix.Payroll.Enums.PayFrequency.FourWeek, ref intIncrement);

                        if (retValue)
                        {
                            rdtmPayslipDate = dtCompanyFourWeek[0].dtmPayDate.AddDays(7 * intIncrement);
                        }
                    }
                    break;

                case "Monthly":
                    retValue = objCompanyMonth.GetNextCompanyMonthRowByDate(intPKCompany, vdtmDate, ref dtCompanyMonth);

                    if (retValue == true)
                    {
                        if (dtCompanyMonth.Rows.Count > 0)
                        {
                            rdtmPayslipDate = dtCompanyMonth[0].dtmPayDate;
                        }
                        else
                        {
                            retValue = false;
                        }
                    }

                    if (!retValue)
                    {
                        // With no stored month row the result is one month on from vdtmDate and
                        // retValue stays false. A false return here therefore comes with a
                        // projected date.
                        rdtmPayslipDate = vdtmDate.AddMonths(1);
                    }
                    break;

                case "Quarterly":
                    retValue = objCompanyMonth.GetNextCompanyMonthRowByDate(intPKCompany, vdtmDate, ref dtCompanyMonth);

                    if (retValue == true)
                    {
                        if (dtCompanyMonth.Rows.Count > 0)
                        {
                            rdtmPayslipDate = dtCompanyMonth[0].dtmPayDate;
                        }
                        else
                        {
                            retValue = false;
                        }
                    }

                    if (retValue == false)
                    {
                        // Quarterly fallback adds three months and, as with Monthly, returns
                        // false.
                        rdtmPayslipDate = vdtmDate.AddMonths(3);
                    }
                    break;

                case "Half-Yearly":
                    retValue = objCompanyMonth.GetNextCompanyMonthRowByDate(intPKCompany, vdtmDate, ref dtCompanyMonth);

                    if (retValue == true)
                    {
                        if (dtCompanyMonth.Rows.Count > 0)
                        {
                            rdtmPayslipDate = dtCompanyMonth[0].dtmPayDate;

                        }
                        else
                        {
                            retValue = false;
                        }
                    }

                    if (!retValue)
                    {
                        // Half-Yearly fallback adds six months, again returning false.
                        rdtmPayslipDate = vdtmDate.AddMonths(6);
                    }
                    break;

                case "Annual":
                    retValue = objCompanyMonth.GetNextCompanyMonthRowByDate(intPKCompany, vdtmDate, ref dtCompanyMonth);

                    if (retValue == true)
                    {
                        if (dtCompanyMonth.Rows.Count > 0)
                        {
                            rdtmPayslipDate = dtCompanyMonth[0].dtmPayDate;

                        }
                        else
                        {
                            retValue = false;
                        }
                    }

                    if (!retValue)
                    {
                        // Annual fallback adds twelve months. AddMonths keeps the day, clamping 29
                        // February to 28 February.
                        rdtmPayslipDate = vdtmDate.AddMonths(12);
                    }
                    break;
            }

            return (retValue);
        }

        /// <summary>
        /// Same search as GetNextPayslipDate, but it returns the period end (dtmWeekEndDate or
        /// dtmMonthEndDate) instead of the pay date, with the same projection and fallbacks.
        /// </summary>
        public bool GetNextPayPeriodEndDate(int intPKCompany, string strPayFrequency, DateTime vdtmDate,
                                       ref DateTime rdtmPayPeriodEndDate)
        {
            bool retValue = true;
            int intIncrement = 1;
            DraleRix.Generic.clsDate objDate = new DraleRix.Generic.clsDate();

            clsCompanyMonth objCompanyMonth = new clsCompanyMonth();
            clsCompanyWeek objCompanyWeek = new clsCompanyWeek();
            clsCompanyTwoWeek objCompanyTwoWeek = new clsCompanyTwoWeek();
            clsCompanyFourWeek objCompanyFourWeek = new clsCompanyFourWeek();
            BELNETIX.dstCompanyMonth.tblCompanyMonthDataTable dtCompanyMonth =
                new BELNETIX.dstCompanyMonth.tblCompanyMonthDataTable();
            BELNETIX.dstCompanyWeek.tblCompanyWeekDataTable dtCompanyWeek =
                new BELNETIX.dstCompanyWeek.tblCompanyWeekDataTable();
            BELNETIX.dstCompanyTwoWeek.tblCompanyTwoWeekDataTable dtCompanyTwoWeek =
                new BELNETIX.dstCompanyTwoWeek.tblCompanyTwoWeekDataTable();
            BELNETIX.dstCompanyFourWeek.tblCompanyFourWeekDataTable dtCompanyFourWeek =
                new BELNETIX.dstCompanyFourWeek.tblCompanyFourWeekDataTable();

            // Preset so an unknown description returns true with the input date.
            rdtmPayPeriodEndDate = vdtmDate;

            switch (strPayFrequency)
            {
                case "Weekly":
                    retValue = objCompanyWeek.GetNextCompanyWeekRowByDate(intPKCompany, vdtmDate, ref dtCompanyWeek);

                    if (retValue == true)
                    {
                        if (dtCompanyWeek.Rows.Count > 0)
                        {
                            rdtmPayPeriodEndDate = dtCompanyWeek[0].dtmWeekEndDate;
                        }
                        else
                        {
                            retValue = false;
                        }
                    }
                    if (retValue == false)
                    {
                        retValue = objCompanyWeek.GetLastCompanyWeekRowByDate(intPKCompany, vdtmDate, ref dtCompanyWeek);
                        retValue = GetTaxWMForNextYearFromPayslipDate(vdtmDate, DraleRix.Payroll.clsConstTaxYear.dtmTaxYearStart.AddYears(1),
                                                           DraleRix.Payroll.Enums.PayFrequency.Week, ref intIncrement);

                        if (retValue)
                        {
                            // Projected end: the last stored week end plus 7 days per counted
                            // week. For example, a count of 3 adds 21 days.
                            rdtmPayPeriodEndDate = dtCompanyWeek[0].dtmWeekEndDate.AddDays(7 * intIncrement);
                        }
                    }
                    break;

                case "2-weekly":
                    retValue = objCompanyTwoWeek.GetNextCompanyTwoWeekRowByDate(intPKCompany, vdtmDate, ref dtCompanyTwoWeek);

                    if (retValue == true)
                    {
                        if (dtCompanyTwoWeek.Rows.Count > 0)
                        {
                            rdtmPayPeriodEndDate = dtCompanyTwoWeek[0].dtmWeekEndDate;
                        }
                        else
                        {
                            retValue = false;
                        }
                    }

                    if (!retValue)
                    {
                        retValue = objCompanyTwoWeek.GetLastCompanyTwoWeekRowByDate(intPKCompany, vdtmDate, ref dtCompanyTwoWeek);
                        retValue = GetTaxWMForNextYearFromPayslipDate(vdtmDate, DraleRix.Payroll.clsConstTaxYear.dtmTaxYearStart.AddYears(1),
                                                  DraleRix.Payroll.Enums.PayFrequency.Fortnight, ref intIncrement);

                        if (retValue)
                        {
                            // Projected two-week end, stepped by the even increment.
                            rdtmPayPeriodEndDate = dtCompanyTwoWeek[0].dtmWeekEndDate.AddDays(7 * intIncrement);
                        }
                    }
                    break;

                case "4-weekly":
                    retValue = objCompanyFourWeek.GetNextCompanyFourWeekRowByDate(intPKCompany, vdtmDate, ref dtCompanyFourWeek);

                    if (retValue == true)
                    {
                        if (dtCompanyFourWeek.Rows.Count > 0)
                        {
                            rdtmPayPeriodEndDate = dtCompanyFourWeek[0].dtmWeekEndDate;
                        }
                        else
                        {
                            retValue = false;
                        }
                    }

                    if (!retValue)
                    {
                        retValue = objCompanyFourWeek.GetLastCompanyFourWeekRowByDate(intPKCompany, vdtmDate,
                                                                                      ref dtCompanyFourWeek);
                        retValue = GetTaxWMForNextYearFromPayslipDate(vdtmDate, 
                                                          DraleRix.Payroll.clsConstTaxYear.dtmTaxYearStart.AddYears(1),
                                                          DraleRix.Payroll.Enums.PayFrequency.FourWeek, ref intIncrement);

                        if (retValue)
                        {
                            // Projected four-week end, stepped by the increment rounded up to a
                            // multiple of 4.
                            rdtmPayPeriodEndDate = dtCompanyFourWeek[0].dtmWeekEndDate.AddDays(7 * intIncrement);
                        }
                    }
                    break;

                case "Monthly":
                    retValue = objCompanyMonth.GetNextCompanyMonthRowByDate(intPKCompany, vdtmDate, ref dtCompanyMonth);

                    if (retValue == true)
                    {
                        if (dtCompanyMonth.Rows.Count > 0)
                        {
                            rdtmPayPeriodEndDate = dtCompanyMonth[0].dtmMonthEndDate;
                        }
                        else
                        {
                            retValue = false;
                        }
                    }

                    if (!retValue)
                    {
                        // The fallback end is one month on from vdtmDate, not a month end, and
                        // retValue stays false.
                        rdtmPayPeriodEndDate = vdtmDate.AddMonths(1);
                    }
                    break;

                case "Quarterly":
                    retValue = objCompanyMonth.GetNextCompanyMonthRowByDate(intPKCompany, vdtmDate, ref dtCompanyMonth);

                    if (retValue == true)
                    {
                        if (dtCompanyMonth.Rows.Count > 0)
                        {
                            rdtmPayPeriodEndDate = dtCompanyMonth[0].dtmMonthEndDate;
                        }
                        else
                        {
                            retValue = false;
                        }
                    }

                    if (!retValue)
                    {
                        // Quarterly fallback: three months on, returning false.
                        rdtmPayPeriodEndDate = vdtmDate.AddMonths(3);
                    }
                    break;

                case "Half-Yearly":
                    retValue = objCompanyMonth.GetNextCompanyMonthRowByDate(intPKCompany, vdtmDate, ref dtCompanyMonth);

                    if (retValue == true)
                    {
                        if (dtCompanyMonth.Rows.Count > 0)
                        {
                            rdtmPayPeriodEndDate = dtCompanyMonth[0].dtmMonthEndDate;

                        }
                        else
                        {
                            retValue = false;
                        }
                    }

                    if (!retValue)
                    {
                        // Half-Yearly fallback: six months on, returning false.
                        rdtmPayPeriodEndDate = vdtmDate.AddMonths(6);
                    }
                    break;

                case "Annual":
                    retValue = objCompanyMonth.GetNextCompanyMonthRowByDate(intPKCompany, vdtmDate, ref dtCompanyMonth);

                    if (retValue == true)
                    {
                        if (dtCompanyMonth.Rows.Count > 0)
                        {
                            rdtmPayPeriodEndDate = dtCompanyMonth[0].dtmMonthEndDate;

                        }
                        else
                        {
                            retValue = false;
                        }
                    }

                    if (!retValue)
                    { 
                        // Annual fallback: twelve months on, returning false.
                        rdtmPayPeriodEndDate = vdtmDate.AddMonths(12);
                    }
                    break;
            }

            return (retValue);
        }

        /// <summary>
        /// Finds the calendar pay date that GetLast...RowByDate returns for vdtmDate. If none
        /// exists, week-based frequencies fall back to a date one whole period before vdtmDate, and
        /// month-based ones subtract 1, 3, 6 or 12 months.
        /// </summary>
        public bool GetLastPayslipDate(int intPKCompany, string strPayFrequency, DateTime vdtmDate,
                                       ref DateTime rdtmPayslipDate)
        {
            bool retValue = true;

            DraleRix.Generic.clsDate objDate = new DraleRix.Generic.clsDate();

            clsCompanyMonth objCompanyMonth = new clsCompanyMonth();
            clsCompanyWeek objCompanyWeek = new clsCompanyWeek();
            clsCompanyTwoWeek objCompanyTwoWeek = new clsCompanyTwoWeek();
            clsCompanyFourWeek objCompanyFourWeek = new clsCompanyFourWeek();

            BELNETIX.dstCompanyMonth.tblCompanyMonthDataTable dtCompanyMonth =
                new BELNETIX.dstCompanyMonth.tblCompanyMonthDataTable();
            BELNETIX.dstCompanyWeek.tblCompanyWeekDataTable dtCompanyWeek =
                new BELNETIX.dstCompanyWeek.tblCompanyWeekDataTable();
            BELNETIX.dstCompanyTwoWeek.tblCompanyTwoWeekDataTable dtCompanyTwoWeek =
                new BELNETIX.dstCompanyTwoWeek.tblCompanyTwoWeekDataTable();
            BELNETIX.dstCompanyFourWeek.tblCompanyFourWeekDataTable dtCompanyFourWeek =
                new BELNETIX.dstCompanyFourWeek.tblCompanyFourWeekDataTable();

            rdtmPayslipDate = vdtmDate;

            switch (strPayFrequency)
            {
                case "Weekly":
                    retValue = objCompanyWeek.GetLastCompanyWeekRowByDate(intPKCompany, vdtmDate, ref dtCompanyWeek);

                    // Here the row count decides, not the bool: any row in the table is used even
                    // if the lookup reported false.
                    if (dtCompanyWeek.Rows.Count > 0)
                    {
                        rdtmPayslipDate = dtCompanyWeek[0].dtmPayDate;
                    }
                    else
                    {
                        retValue = objCompanyWeek.GetNextCompanyWeekRowByDate(intPKCompany, vdtmDate, ref dtCompanyWeek);

                        if (retValue)
                        {
                            // With P the next pay date and x = P − vdtmDate in days, the result is
                            // P − (x / 7 + 1) × 7 = vdtmDate − 7 days. Example: P 10 days ahead
                            // gives P − 17 days, exactly one week before vdtmDate.
                            rdtmPayslipDate = dtCompanyWeek[0].dtmPayDate.AddDays(((dtCompanyWeek[0].dtmPayDate - vdtmDate).TotalDays / 7 + 1) * -7);
                        }
                    }
                    break;

                case "2-weekly":
                    retValue = objCompanyTwoWeek.GetLastCompanyTwoWeekRowByDate(intPKCompany, vdtmDate, ref dtCompanyTwoWeek);

                    if (dtCompanyTwoWeek.Rows.Count > 0)
                    {
                        rdtmPayslipDate = dtCompanyTwoWeek[0].dtmPayDate;
                    }
                    else
                    {
                        retValue = objCompanyTwoWeek.GetNextCompanyTwoWeekRowByDate(intPKCompany, vdtmDate, ref dtCompanyTwoWeek);

                        if (retValue)
                        {
                            // The same algebra with +2 gives vdtmDate − 14 days, whatever the next
                            // pay date is.
                            rdtmPayslipDate = dtCompanyTwoWeek[0].dtmPayDate.AddDays(((dtCompanyTwoWeek[0].dtmPayDate - vdtmDate).TotalDays / 7 + 2) * -7);
                        }
                    }
                    break;

                case "4-weekly":
                    retValue = objCompanyFourWeek.GetLastCompanyFourWeekRowByDate(intPKCompany, vdtmDate, ref dtCompanyFourWeek);

                    if (dtCompanyFourWeek.Rows.Count > 0)
                    {
                        rdtmPayslipDate = dtCompanyFourWeek[0].dtmPayDate;
                    }
                    else
                    {
                        retValue = objCompanyFourWeek.GetNextCompanyFourWeekRowByDate(intPKCompany, vdtmDate, ref dtCompanyFourWeek);

                        if (retValue)
                        {
                            // With +4 the result is vdtmDate − 28 days.
                            rdtmPayslipDate = dtCompanyFourWeek[0].dtmPayDate.AddDays(((dtCompanyFourWeek[0].dtmPayDate - vdtmDate).TotalDays / 7 + 4) * -7);
                        }
                    }
                    break;

                case "Monthly":
                    retValue = objCompanyMonth.GetLastCompanyMonthRowByDate(intPKCompany, vdtmDate, ref dtCompanyMonth);

                    if (dtCompanyMonth.Rows.Count > 0)
                    {
                        rdtmPayslipDate = dtCompanyMonth[0].dtmPayDate;
                    }
                    else
                    {
                        // No stored row gives one month before vdtmDate. The bool returned is
                        // still the lookup's own result.
                        rdtmPayslipDate = vdtmDate.AddMonths(-1);
                    }
                    break;

                case "Quarterly":
                    retValue = objCompanyMonth.GetLastCompanyMonthRowByDate(intPKCompany, vdtmDate, ref dtCompanyMonth);

                    if (dtCompanyMonth.Rows.Count > 0)
                    {
                        rdtmPayslipDate = dtCompanyMonth[0].dtmPayDate;
                    }
                    else
                    {
                        // Quarterly fallback: three months back.
                        rdtmPayslipDate = vdtmDate.AddMonths(-3);
                    }
                    break;

                case "Half-Yearly":
                    retValue = objCompanyMonth.GetLastCompanyMonthRowByDate(intPKCompany, vdtmDate, ref dtCompanyMonth);

                    if (dtCompanyMonth.Rows.Count > 0)
                    {
                        rdtmPayslipDate = dtCompanyMonth[0].dtmPayDate;
                    }
                    else
                    {
                        // Half-Yearly fallback: six months back.
                        rdtmPayslipDate = vdtmDate.AddMonths(-6);
                    }
                    break;

                case "Annual":
                    retValue = objCompanyMonth.GetLastCompanyMonthRowByDate(intPKCompany, vdtmDate, ref dtCompanyMonth);

                    if (dtCompanyMonth.Rows.Count > 0)
                    {
                        rdtmPayslipDate = dtCompanyMonth[0].dtmPayDate;
                    }
                    else
                    {
                        // Annual fallback: twelve months back.
                        rdtmPayslipDate = vdtmDate.AddMonths(-12);
                    }
                    break;
            }

            return (retValue);
        }
        #endregion

        #region Count Functions

        /// <summary>
        /// Counts closed pay records for the company between two pay periods. The data layer writes
        /// the count into rintCountPayRecords, and the bool is its result.
        /// </summary>
        public bool GetCountOfPayRecordsClosedByCompany(int vintPKCompany, int vintStartPayPeriod, int vintEndPayPeriod,
                                                        ref int rintCountPayRecords)
        {
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();
            bool retValue = false;

            try
            {
                retValue = objDALPay.SelectCountPayRecordsClosedByCompany(vintPKCompany, vintStartPayPeriod,
                                                                          vintEndPayPeriod, ref rintCountPayRecords);
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return (retValue);
        }

        #endregion

        /// <summary>
        /// The latest end of a tax period that any pay of the company's employees falls in.
        /// False when the company has no pays.
        /// </summary>
        public bool GetLatestPayPeriodEndDateByFKCompany(int vintPKCompany, ref DateTime rdtmLatestPayPeriodEndDate)
        {
            BELNETIX.clsDALPay objDALPay = new BELNETIX.clsDALPay();
            BELNETIX.dstPay.tblPayDataTable dtPay = new BELNETIX.dstPay.tblPayDataTable();
            DateTime dtmStartDate = DateTime.MinValue;
            DateTime dtmEndDate = DateTime.MinValue;
            // Starting at DateTime.MinValue lets any real end date replace it.
            DateTime dtmLatestEndDate = DateTime.MinValue;
            bool retValue = false;

            try
            {
                // All pay rows for the company come back in one table. Each row then costs one pay
                // frequency lookup inside GetStartAndEndOfTaxPeriod.
                retValue = objDALPay.SelectByFKCompany(vintPKCompany, ref dtPay);

                if (retValue)
                {
                    foreach (BELNETIX.dstPay.tblPayRow drPay in dtPay)
                    {
                        // Only a strictly later end replaces the running maximum. That end comes
                        // from current-year arithmetic on the row's own period number, not from
                        // the company calendar.
                        if (GetStartAndEndOfTaxPeriod(drPay, ref dtmStartDate, ref dtmEndDate) && dtmEndDate > dtmLatestEndDate)
                        {
                            dtmLatestEndDate = dtmEndDate;
                        }
                    }

                    // If the select reports success with an empty table, this writes
                    // DateTime.MinValue and the method returns true.
                    rdtmLatestPayPeriodEndDate = dtmLatestEndDate;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return (retValue);
        }
    }
}
