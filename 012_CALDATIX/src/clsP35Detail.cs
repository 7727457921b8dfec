/*
 * Business-layer wrapper around clsDALP35Detail for P35 detail rows. Each public method builds a
 * fresh DAL object, forwards its arguments and hands back the DAL's bool, so row tables and
 * results come straight from the data layer. The insert and update methods first run
 * clsP35DetailValidate over the row and the shared message list, and they reach the DAL only when
 * that check passes. SaveRow picks update or insert from the row's key and does not validate. The
 * overloads that take rcnn and rtrn put the write inside the caller's connection and transaction,
 * and CreateDefaultDeclarationsRow uses this to create or reset a company's flags row.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using BELNETIX;

namespace CALDATIX
{
    /// <remarks>
    /// <para>This class contains the main methods for affecting and validating
    /// changes to the database.</para>
    /// </remarks>

    public class clsP35Detail
    {
        /// <summary>
        /// Loads the row whose key is vintPK into the caller's table through SelectRow. The table
        /// is passed by ref and filled there, and the returned bool is SelectRow's own result.
        /// </summary>
        public bool GetP35DetailRow(int vintPK, ref dstP35Detail.tblP35DetailDataTable rdtP35Detail)
        {
            bool blnReturn = true;
            clsDALP35Detail objSQL = new clsDALP35Detail();

            try
            {
                blnReturn = objSQL.SelectRow(vintPK, ref rdtP35Detail);
            }
            catch (SqlException exc)
            {
                // Setting false here never reaches the caller because the exception is rethrown.
                // Callers therefore get either the DAL's bool or an exception, and every method in
                // this class follows the same pattern.
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }
            return blnReturn;

        }

        /// <summary>
        /// Works like GetP35DetailRow but asks the DAL for all rows through SelectRows and applies
        /// no key filter.
        /// </summary>
        public bool GetP35DetailRows(ref dstP35Detail.tblP35DetailDataTable rdtP35Detail)
        {
            bool blnReturn = true;
            clsDALP35Detail objSQL = new clsDALP35Detail();

            try
            {
                blnReturn = objSQL.SelectRows(ref rdtP35Detail);
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }
            return blnReturn;

        }

        /// <summary>
        /// Deletes a single row by key. No validation or message list is involved, and the result
        /// is DeleteRow's bool.
        /// </summary>
        public bool DeleteP35DetailRow(int vintPK)
        {
            bool blnReturn = true;
            clsDALP35Detail objSQL = new clsDALP35Detail();

            try
            {
                blnReturn = objSQL.DeleteRow(vintPK);
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }
            return blnReturn;
        }

        /// <summary>
        /// No key or company is supplied from here, so DeleteRows is not limited to one company's
        /// rows.
        /// </summary>
        public bool DeleteP35DetailRows()
        {
            bool blnReturn = true;
            clsDALP35Detail objSQL = new clsDALP35Detail();

            try
            {
                blnReturn = objSQL.DeleteRows();
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }
            return blnReturn;

        }

        /// <summary>
        /// Validation controls the insert. A failing check returns false, leaves the validator's
        /// messages in rlsBLLMessage and writes nothing.
        /// </summary>
        public bool InsertRow(dstP35Detail.tblP35DetailRow vdrP35Detail, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            clsDALP35Detail objSQL = new clsDALP35Detail();
            clsP35DetailValidate objVal = new clsP35DetailValidate();

            try
            {
                if (objVal.ValidateP35Detail(vdrP35Detail, ref rlsBLLMessage))
                {
                    // rintPKRowJustInserted is passed on by ref, so the caller sees any key the
                    // DAL writes into it. When validation fails, the variable keeps the caller's
                    // own value.
                    blnReturn = objSQL.InsertRow(vdrP35Detail, ref rintPKRowJustInserted);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }
            return blnReturn;
        }

        /// <summary>
        /// Transactional InsertRow that validates first and then inserts. rcnn and rtrn are only
        /// passed through to the DAL; this method never opens, commits or rolls them back, so the
        /// caller must do that.
        /// </summary>
        public bool InsertRow(dstP35Detail.tblP35DetailRow vdrP35Detail, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturn = true;
            clsDALP35Detail objSQL = new clsDALP35Detail();
            clsP35DetailValidate objVal = new clsP35DetailValidate();

            try
            {
                if (objVal.ValidateP35Detail(vdrP35Detail, ref rlsBLLMessage))
                {
                    blnReturn = objSQL.InsertRow(vdrP35Detail, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }
            return blnReturn;
        }

        /// <summary>
        /// Validated update: the row is checked first and UpdateRow runs only when the check
        /// passes. On failure the method returns false without touching the database.
        /// </summary>
        public bool UpdateRow(dstP35Detail.tblP35DetailRow vdrP35Detail, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            clsDALP35Detail objSQL = new clsDALP35Detail();
            clsP35DetailValidate objVal = new clsP35DetailValidate();

            try
            {
                if (objVal.ValidateP35Detail(vdrP35Detail, ref rlsBLLMessage))
                {
                    blnReturn = objSQL.UpdateRow(vdrP35Detail);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }
            return blnReturn;
        }

        /// <summary>
        /// Same order as the UpdateRow above, but the write runs on the caller's rcnn and rtrn.
        /// Committing or rolling back stays with the caller.
        /// </summary>
        public bool UpdateRow(dstP35Detail.tblP35DetailRow vdrP35Detail, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturn = true;
            clsDALP35Detail objSQL = new clsDALP35Detail();
            clsP35DetailValidate objVal = new clsP35DetailValidate();

            try
            {
                if (objVal.ValidateP35Detail(vdrP35Detail, ref rlsBLLMessage))
                {
                    blnReturn = objSQL.UpdateRow(vdrP35Detail, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }
            return blnReturn;
        }

        /// <summary>
        /// Where id is greater than 0 update, else insert
        /// </summary>

        public bool SaveRow(dstP35Detail.tblP35DetailRow vdrP35Detail, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            clsDALP35Detail objSQL = new clsDALP35Detail();

            try
            {
                // Unlike InsertRow and UpdateRow, no validator runs here, and rlsBLLMessage is
                // neither read nor written. For example, a key of 12 goes to UpdateRow and leaves
                // rintPKRowJustInserted unchanged, while a key of 0 goes to InsertRow, which
                // receives it by ref.
                if (vdrP35Detail.lngPKP35Detail > 0)
                {
                    blnReturn = objSQL.UpdateRow(vdrP35Detail);
                }
                else
                {
                    blnReturn = objSQL.InsertRow(vdrP35Detail, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }
            return blnReturn;
        }

        /// <summary>
        /// Where id is greater than 0 update, else insert
        /// </summary>

        public bool SaveRow(dstP35Detail.tblP35DetailRow vdrP35Detail, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturn = true;
            clsDALP35Detail objSQL = new clsDALP35Detail();

            try
            {
                // Makes the same update-or-insert choice inside the caller's rcnn and rtrn. This
                // path also skips validation and leaves rlsBLLMessage untouched.
                if (vdrP35Detail.lngPKP35Detail > 0)
                {
                    blnReturn = objSQL.UpdateRow(vdrP35Detail, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = objSQL.InsertRow(vdrP35Detail, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }
            return blnReturn;
        }

        /// <summary>
        /// Fills the caller's table with the rows whose company foreign key is vintFK. The returned
        /// bool comes from SelectByFKCompany, and CreateDefaultDeclarationsRow uses it to choose
        /// its branch.
        /// </summary>
        public bool GetRowsByFKCompany(int vintFK, ref dstP35Detail.tblP35DetailDataTable rdtP35Detail)
        {
            bool blnReturn = true;
            clsDALP35Detail objSQL = new clsDALP35Detail();

            try
            {
                blnReturn = objSQL.SelectByFKCompany(vintFK, ref rdtP35Detail);
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }
            return blnReturn;
        }

        /// <summary>
        /// Removes every row for company vintFK in one DAL call. No transactional overload exists
        /// for this delete.
        /// </summary>
        public bool DeleteRowsByFKCompany(int vintFK)
        {
            bool blnReturn = true;
            clsDALP35Detail objSQL = new clsDALP35Detail();

            try
            {
                blnReturn = objSQL.DeleteByFKCompany(vintFK);
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }
            return blnReturn;

        }

        /// <summary>
        /// Creates or resets a company's P35 detail flags inside the caller's transaction. It
        /// reuses an existing row or builds a new one, sets all six flags to false and saves the
        /// row through SaveRow.
        /// </summary>
        public bool CreateDefaultDeclarationsRow(int vintPKCompany, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn,
            ref SqlTransaction rtrnCompany)
        {
            bool blnReturn = true;
            clsP35Detail objP35Detail = new clsP35Detail();
            dstP35Detail.tblP35DetailDataTable dtblP35DetailLocal = new dstP35Detail.tblP35DetailDataTable();
            dstP35Detail.tblP35DetailRow drwP35DetailLocal;
            int intPK = 0;

            try
            {
                // The lookup uses the overload without rcnn or rtrnCompany, so only the save below
                // is enlisted in the caller's transaction.
                if (objP35Detail.GetRowsByFKCompany(vintPKCompany, ref dtblP35DetailLocal))
                {
                    // A true result takes only the first row, so if a company has several rows,
                    // just that one is reset.
                    drwP35DetailLocal = dtblP35DetailLocal.Rows[0] as dstP35Detail.tblP35DetailRow;
                }
                else
                {
                    // NewRow builds a row with the table's columns but does not add it to
                    // dtblP35DetailLocal. Its lngPKP35Detail value later decides in SaveRow
                    // whether the row is inserted or updated.
                    drwP35DetailLocal = dtblP35DetailLocal.NewRow() as dstP35Detail.tblP35DetailRow;
                }

                // The company key is written on both branches, which links a new row to the
                // company and keeps a reused row pointing at it.
                drwP35DetailLocal.lngFKCompany = vintPKCompany;
                drwP35DetailLocal.blnP11DDue = false;
                drwP35DetailLocal.blnFreeOfTaxPayments = false;
                drwP35DetailLocal.blnExpensesorBenefits = false;
                drwP35DetailLocal.blnEmpOutOfUK = false;
                drwP35DetailLocal.blnEmpPaidtoThirdParty = false;
                drwP35DetailLocal.blnServicePayments = false;

                // Because SaveRow is called rather than InsertRow or UpdateRow, these defaults are
                // saved without validation. intPK receives any new key, but the caller never gets
                // it back.
                blnReturn = objP35Detail.SaveRow(drwP35DetailLocal, ref intPK, ref rlsBLLMessage, ref rcnn, ref rtrnCompany);
            }
            catch (SqlException)
            {
                blnReturn = false;
                // The bare throw passes the exception on unchanged, so blnReturn is returned only
                // when no exception occurs.
                throw;
            }
            catch (Exception)
            {
                blnReturn = false;
                throw;
            }
            finally
            {

            }
            return blnReturn;
        }

    } // End of Class clsP35Detail
} // End of namespace CALDATIX
