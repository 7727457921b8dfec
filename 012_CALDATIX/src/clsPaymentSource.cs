/*
 * Business-layer access to payment source rows: each call is forwarded to a new
 * clsDALPaymentSource, and that object's bool result is returned. The two InsertRow overloads and
 * the two UpdateRow overloads run clsPaymentSourceValidate first and touch the database only when
 * it passes, while SaveRow and InsertNoneRow go straight to the DAL. Inserts, updates, saves and
 * the "(None)" insert each come in pairs: one overload uses the DAL's plain call, and the other
 * passes the caller's SqlConnection and SqlTransaction through by ref. Exceptions are never
 * swallowed, because every catch block sets the flag to false and rethrows, so callers see either
 * a returned bool or the exception.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using BELNETIX;
using DraleRix;

namespace CALDATIX
{
    public class clsPaymentSource
    {
        #region Methods

        #region Select
        /// <summary>
        /// Fills rdtPaymentSource with the row for key vintPK through the DAL's SelectRow and
        /// returns the DAL's flag unchanged; the table is passed by ref, so the DAL works on the
        /// caller's table.
        /// </summary>
        public bool GetPaymentSourceRow(int vintPK, ref dstPaymentSource.tblPaymentSourceDataTable rdtPaymentSource)
        {
            // Starts true and is replaced by the DAL result on the normal path; the false set in
            // each catch block never reaches the caller, because each block rethrows.
            bool blnreturn = true;
            clsDALPaymentSource dalPaymentSource = new clsDALPaymentSource();
            try
            {
                blnreturn = dalPaymentSource.SelectRow(vintPK, ref rdtPaymentSource);
            }
            catch (SqlException exc)
            {
                blnreturn = false;
                throw exc; // base upper layer(s) to process exception
            }
            catch (Exception exc)
            {
                blnreturn = false;
                throw exc; // base upper layer(s) to process exception
            }
            return blnreturn;
        }
        #endregion Select

        #region SelectRows
        /// <summary>
        /// Same pattern as GetPaymentSourceRow but with no key, so SelectRows alone decides which
        /// rows land in the caller's table.
        /// </summary>
        public bool GetPaymentSourceRows(ref dstPaymentSource.tblPaymentSourceDataTable rdtPaymentSource)
        {
            bool blnReturn = true;
            clsDALPaymentSource dalPaymentSource = new clsDALPaymentSource();
            try
            {
                blnReturn = dalPaymentSource.SelectRows(ref rdtPaymentSource);
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc; // base upper layer(s) to process exception
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc; // base upper layer(s) to process exception
            }
            return blnReturn;
        }
        #endregion SelectRows

        #region Delete
        /// <summary>
        /// Deletes the row keyed by vintPK through the DAL; whether a missing key counts as failure
        /// is decided by the flag DeleteRow returns.
        /// </summary>
        public bool DeletePaymentSourceRow(int vintPK)
        {
            bool blnReturn = true;
            clsDALPaymentSource dalPaymentSource = new clsDALPaymentSource();
            try
            {
                blnReturn = dalPaymentSource.DeleteRow(vintPK);
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc; // base upper layer(s) to process exception
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc; // base upper layer(s) to process exception
            }
            return blnReturn;
        }
        #endregion Delete

        #region DeletePaymentSourceRows
        /// <summary>
        /// Takes no key or filter, so the set of rows removed is decided entirely by the DAL's
        /// DeleteRows.
        /// </summary>
        public bool DeletePaymentSourceRows()
        {
            bool blnReturn = true;
            clsDALPaymentSource dalPaymentSource = new clsDALPaymentSource();
            try
            {
                blnReturn = dalPaymentSource.DeleteRows();
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc; // base upper layer(s) to process exception
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc; // base upper layer(s) to process exception
            }
            return blnReturn;
        }
        #endregion DeletePaymentSourceRows

        #region Insert
        /// <summary>
        /// Validates the row, then inserts it through the DAL's plain InsertRow. On success the new
        /// key comes back in rintPKRowJustInserted; if validation fails, that ref keeps the value
        /// the caller passed and false is returned.
        /// </summary>
        public bool InsertRow(dstPaymentSource.tblPaymentSourceRow vdrPaymentSource,
                              ref   int rintPKRowJustInserted,
                              ref   List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;            
            clsDALPaymentSource dalPaymentSource = new clsDALPaymentSource();
            clsPaymentSourceValidate bllPaymentSourceValidate = new clsPaymentSourceValidate();
            try
            {
               
                // The validator gets the caller's message list by ref, so anything it adds stays
                // visible to the caller; the DAL is reached only when the validator returns true.
                if (bllPaymentSourceValidate.ValidatePaymentSource(vdrPaymentSource, ref rlsBLLMessage))           
                {
                    // 2/20/2012-BLL Validations passed and now need to Insert row
                    blnReturn = dalPaymentSource.InsertRow(vdrPaymentSource, ref rintPKRowJustInserted);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc; // base upper layer(s) to process exception
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc; // base upper layer(s) to process exception
            }

            return blnReturn;
        }
        #endregion Insert

        #region InsertTransaction
        /// <summary>
        /// Transactional twin of the insert above, with the same validation gate, but the insert
        /// receives the caller's rcnn and rtrn, which this method only passes through and never
        /// opens, commits or closes.
        /// </summary>
        public bool InsertRow(dstPaymentSource.tblPaymentSourceRow vdrPaymentSource,
                              ref   int rintPKRowJustInserted,
                              ref   List<clsBLLMessage> rlsBLLMessage,
                              ref   SqlConnection rcnn,
                              ref   SqlTransaction rtrn)
        {
            bool blnReturn = true;
            clsDALPaymentSource dalPaymentSource = new clsDALPaymentSource();
            clsPaymentSourceValidate bllPaymentSourceValidate = new clsPaymentSourceValidate();
           
            try
            {
                if (bllPaymentSourceValidate.ValidatePaymentSource(vdrPaymentSource, ref rlsBLLMessage))           
                {
                    // 2/20/2012-BLL Validations passed and now need to Insert row
                    blnReturn = dalPaymentSource.InsertRow(vdrPaymentSource, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc; // base upper layer(s) to process exception
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc; // base upper layer(s) to process exception
            }

            return blnReturn;
        }
        #endregion InsertTransaction

        #region Update
        /// <summary>
        /// Validates the row, then updates it through the DAL; a row that fails validation never
        /// reaches the DAL, and the caller gets false plus whatever the validator wrote to
        /// rlsBLLMessage.
        /// </summary>
        public bool UpdateRow(dstPaymentSource.tblPaymentSourceRow vdrPaymentSource,
                              ref   List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            clsDALPaymentSource dalPaymentSource = new clsDALPaymentSource();
            clsPaymentSourceValidate bllPaymentSourceValidate = new clsPaymentSourceValidate();
            try
            {
                if (bllPaymentSourceValidate.ValidatePaymentSource(vdrPaymentSource, ref rlsBLLMessage))           
                {
                    // The update has no key out parameter, so this flag is the only sign of
                    // whether the write succeeded.
                    blnReturn = dalPaymentSource.UpdateRow(vdrPaymentSource);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc; // base upper layer(s) to process exception
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc; // base upper layer(s) to process exception
            }
            return blnReturn;
        }
        #endregion Update

        #region UpdateTransaction
        /// <summary>
        /// Same validation gate as the update above, but the DAL's UpdateRow receives the caller's
        /// rcnn and rtrn by ref.
        /// </summary>
        public bool UpdateRow(dstPaymentSource.tblPaymentSourceRow vdrPaymentSource,
                              ref   List<clsBLLMessage> rlsBLLMessage,
                              ref   SqlConnection rcnn,
                              ref   SqlTransaction rtrn)
        {
            bool blnReturn = true;
            clsDALPaymentSource dalPaymentSource = new clsDALPaymentSource();
            clsPaymentSourceValidate bllPaymentSourceValidate = new clsPaymentSourceValidate();
            try
            {
                if (bllPaymentSourceValidate.ValidatePaymentSource(vdrPaymentSource, ref rlsBLLMessage))           
                {
                    blnReturn = dalPaymentSource.UpdateRow(vdrPaymentSource, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc; // base upper layer(s) to process exception
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc; // base upper layer(s) to process exception
            }
            return blnReturn;
        }
        #endregion Update

        #region SaveRow
        /// <summary>
        /// Picks update or insert from the row's key and calls the DAL directly; unlike InsertRow
        /// and UpdateRow, no validator is called before either write.
        /// </summary>
        public bool SaveRow(dstPaymentSource.tblPaymentSourceRow vdrPaymentSource,
                            ref   int rintPKRowJustInserted,
                            ref   List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            clsDALPaymentSource dalPaymentSource = new clsDALPaymentSource();

            try
            {                
                // A positive key is treated as an existing row. For example, lngPKPaymentSource =
                // 12 goes to UpdateRow and leaves rintPKRowJustInserted untouched, while 0 or any
                // negative value goes to InsertRow, which returns the new key through
                // rintPKRowJustInserted.
                if (vdrPaymentSource.lngPKPaymentSource > 0)
                {
                    blnReturn = dalPaymentSource.UpdateRow(vdrPaymentSource); 
                }
                else
                {
                    blnReturn = dalPaymentSource.InsertRow(vdrPaymentSource, ref rintPKRowJustInserted);                    
                }
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc; // base upper layer(s) to process exception
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc; // base upper layer(s) to process exception
            }

            return blnReturn;
        }
        #endregion SaveRow

        /// <summary>
        /// Transactional form of SaveRow: it uses the same key test and hands rcnn and rtrn to
        /// whichever DAL write it picks, again without validation.
        /// </summary>
        public bool SaveRow(dstPaymentSource.tblPaymentSourceRow vdrPaymentSource,
                            ref int rintPKRowJustInserted,
                            ref List<clsBLLMessage> rlsBLLMessage,
                            ref SqlConnection rcnn,
                            ref SqlTransaction rtrn)
        {
            bool blnReturn = true;
            clsDALPaymentSource dalPaymentSource = new clsDALPaymentSource();

            try
            {
                if (vdrPaymentSource.lngPKPaymentSource > 0)
                {
                    blnReturn = dalPaymentSource.UpdateRow(vdrPaymentSource, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = dalPaymentSource.InsertRow(vdrPaymentSource, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc; // base upper layer(s) to process exception
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc; // base upper layer(s) to process exception
            }

            return blnReturn;
        }
        #endregion Methods
        #region SelectRowsByFKCompany
        /// <summary>
        /// Loads the payment sources for company key vintFK into the caller's table via
        /// SelectByFKCompany and returns that call's flag.
        /// </summary>
        public bool GetRowsByFKCompany(int vintFK, ref dstPaymentSource.tblPaymentSourceDataTable rdtPaymentSource)
        {
            bool blnpass = true;
            clsDALPaymentSource aclsDALPaymentSource = new clsDALPaymentSource();
            try
            {
                blnpass = aclsDALPaymentSource.SelectByFKCompany(vintFK, ref rdtPaymentSource);
            }
            catch (SqlException exc)
            {
                blnpass = false;
                throw exc; // base upper layer(s) to process exception
            }
            catch (Exception exc)
            {
                blnpass = false;
                throw exc; // base upper layer(s) to process exception
            }
            return blnpass;
        }
        #endregion SelectRowsByFKCompany

        #region DeleteRowsByFKCompany
        /// <summary>
        /// Deletes by company key through DeleteByFKCompany; like the other deletes here, it has no
        /// overload that takes a connection or transaction.
        /// </summary>
        public bool DeleteRowsByFKCompany(int vintFK)
        {
            bool blnpass = true;
            clsDALPaymentSource aclsDALPaymentSource = new clsDALPaymentSource();
            try
            {
                blnpass = aclsDALPaymentSource.DeleteByFKCompany(vintFK);
            }
            catch (SqlException exc)
            {
                blnpass = false;
                throw exc; // base upper layer(s) to process exception
            }
            catch (Exception exc)
            {
                blnpass = false;
                throw exc; // base upper layer(s) to process exception
            }
            return blnpass;
        }
        #endregion DeleteRowsByFKCompany

        #region Method Overloads

        /// <summary>
        /// Builds a placeholder payment source for a company, with the description "(None)", and
        /// inserts it straight through the DAL with no validation; the new key is returned through
        /// rintPKRowJustInserted.
        /// </summary>
        public bool InsertNoneRow(int vintFKCompany,
                                ref int rintPKRowJustInserted,
                                ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            // A fresh typed table is created only so that NewRow can produce a row with the right
            // schema.
            dstPaymentSource.tblPaymentSourceDataTable dtBLLPaymentSource = new dstPaymentSource.tblPaymentSourceDataTable();
            dstPaymentSource.tblPaymentSourceRow drwBLLPaymentSource;
            clsDALPaymentSource dalPaymentSource = new clsDALPaymentSource();
            try
            {
                // NewRow builds a detached row that carries the table's columns and their defaults
                // but is never added to dtBLLPaymentSource; only lngFKCompany and strPaymentSource
                // are set before the DAL reads it.
                drwBLLPaymentSource = (dstPaymentSource.tblPaymentSourceRow)dtBLLPaymentSource.NewRow();
                drwBLLPaymentSource.lngFKCompany = vintFKCompany;
                drwBLLPaymentSource.strPaymentSource = "(None)";

                blnReturn = dalPaymentSource.InsertRow(drwBLLPaymentSource,
                                                         ref rintPKRowJustInserted);
            }
            catch (SqlException)
            {
                blnReturn = false;
                // The bare throw rethrows the original exception with its stack trace intact.
                throw; // base upper layer(s) to process exception
            }
            catch (Exception)
            {
                blnReturn = false;
                throw; // base upper layer(s) to process exception
            }

            return blnReturn;
        }
        

        /// <summary>
        /// Same placeholder insert as above, but the DAL receives the caller's rcnn and rtrn, so
        /// this row can be written in the same transaction as the caller's other writes.
        /// </summary>
        public bool InsertNoneRow(int vintFKCompany,
                                ref int rintPKRowJustInserted,
                                ref List<clsBLLMessage> rlsBLLMessage,
                                ref SqlConnection rcnn,
                                ref SqlTransaction rtrn)
        {
            bool blnReturn = true;
            dstPaymentSource.tblPaymentSourceDataTable dtBLLPaymentSource = new dstPaymentSource.tblPaymentSourceDataTable();
            dstPaymentSource.tblPaymentSourceRow drwBLLPaymentSource;
            clsDALPaymentSource dalPaymentSource = new clsDALPaymentSource();
            try
            {
                drwBLLPaymentSource = (dstPaymentSource.tblPaymentSourceRow)dtBLLPaymentSource.NewRow();
                drwBLLPaymentSource.lngFKCompany = vintFKCompany;
                drwBLLPaymentSource.strPaymentSource = "(None)";

                blnReturn = dalPaymentSource.InsertRow(drwBLLPaymentSource,
                                                         ref rintPKRowJustInserted,
                                                         ref rcnn, ref rtrn);
            }
            catch (SqlException)
            {
                blnReturn = false;
                throw; // base upper layer(s) to process exception
            }
            catch (Exception)
            {
                blnReturn = false;
                throw; // base upper layer(s) to process exception
            }

            return blnReturn;
        }
        #endregion

        /// <summary>
        /// Returns the description text for one payment source key. There is no try block, so DAL
        /// exceptions go straight to the caller; for a missing key it returns false and leaves
        /// rstrPaymentSource as it was passed in.
        /// </summary>
        public Boolean GetPaymentSourceFromPK(int vintPKPaymentSource, ref String rstrPaymentSource)
        {

            bool blnPass = true;

            clsPaymentSource aclsPaymentSource = new clsPaymentSource();
            clsDALPaymentSource aclsDALLUDepartment = new clsDALPaymentSource();

            dstPaymentSource.tblPaymentSourceDataTable dtPS = new dstPaymentSource.tblPaymentSourceDataTable();

            // Success is judged below by the row count in dtPS rather than by this call's return
            // value.
            aclsDALLUDepartment.SelectRow(vintPKPaymentSource, ref dtPS);

            // Only the first row is read. For key 7 with one matching row, its strPaymentSource is
            // copied out and true is returned; an empty table gives false.
            if (dtPS.Rows.Count > 0)
            {
                dstPaymentSource.tblPaymentSourceRow drwPaymentSource = (dstPaymentSource.tblPaymentSourceRow)dtPS.Rows[0];
                rstrPaymentSource = drwPaymentSource.strPaymentSource;
            }
            else
            {
                blnPass = false;
            }
            return blnPass;
        }
        
        /// <summary>
        /// Loads rows through SelectNoneByFKCompany for company key vintFK; which rows qualify is
        /// set by that DAL query, and its flag is returned unchanged.
        /// </summary>
        public bool GetNoneByFKCompany(int vintFK, ref dstPaymentSource.tblPaymentSourceDataTable rdtPaymentSource)
        {
            bool blnpass = true;
            clsDALPaymentSource aclsDALPaymentSource = new clsDALPaymentSource();
            try
            {
                blnpass = aclsDALPaymentSource.SelectNoneByFKCompany(vintFK, ref rdtPaymentSource);
            }
            catch (SqlException)
            {
                blnpass = false;
                throw; // base upper layer(s) to process exception
            }
            catch (Exception)
            {
                blnpass = false;
                throw; // base upper layer(s) to process exception
            }
            return blnpass;
        }

        /// <summary>
        /// Passes the description text and company key unchanged to the DAL method of the same
        /// name, which fills the caller's table; the matching rules live in that query.
        /// </summary>
        public bool PaymentSourceByDescriptionAndCompany(string vstrDescription, int vlngFKCompany, ref dstPaymentSource.tblPaymentSourceDataTable rdtPaymentSource)
        {
            bool blnpass = true;
            clsDALPaymentSource adalPaymentSource = new clsDALPaymentSource();
            try
            {
                blnpass = adalPaymentSource.PaymentSourceByDescriptionAndCompany(vstrDescription,vlngFKCompany, ref rdtPaymentSource);
            }
            catch (SqlException )
            {
                blnpass = false;
                throw ; // base upper layer(s) to process exception
            }
            catch (Exception )
            {
                blnpass = false;
                throw ; // base upper layer(s) to process exception
            }
            return blnpass;
        }
        /// <summary>
        /// Gets all the PaymentSources flagged to be visible to NEST
        /// </summary>
        /// <param name="vlngFKCompany">Payroll Company FK</param>
        /// <param name="rdtPaymentSource">Data Table of results</param>
        /// <returns>true if successful else false</returns>
        public bool GetPaymentSourcesForNESTByCompany(int vlngFKCompany, ref dstPaymentSource.tblPaymentSourceDataTable rdtPaymentSource)
        {
            bool blnpass = true;
            clsDALPaymentSource adalPaymentSource = new clsDALPaymentSource();
            try
            {
                // The filter is applied inside SelectPaymentSourceForNESTByCompany; this method
                // only forwards the company key and returns the DAL's flag.
                blnpass = adalPaymentSource.SelectPaymentSourceForNESTByCompany(vlngFKCompany,  ref rdtPaymentSource);
            }
            catch (SqlException)
            {
                blnpass = false;
                throw; // base upper layer(s) to process exception
            }
            catch (Exception)
            {
                blnpass = false;
                throw; // base upper layer(s) to process exception
            }
            return blnpass;
        }
        /// <summary>
        /// Gets all the PaymentSources for an employee
        /// </summary>
        /// <param name="vlngFKEmployee">FK for employee</param>
        /// <param name="rdtPaymentSource">Data Table of results</param>
        /// <returns>true if successful else false</returns>
        public bool GetPaymentSourceByEmployee(int vlngFKEmployee, ref dstPaymentSource.tblPaymentSourceDataTable rdtPaymentSource)
        {
            bool blnpass = true;
            clsDALPaymentSource adalPaymentSource = new clsDALPaymentSource();
            try
            {
                // The employee filter is applied in SelectPaymentSourceByEmployee, so a returned
                // false always comes from the DAL, while any exception is rethrown rather than
                // turned into false.
                blnpass = adalPaymentSource.SelectPaymentSourceByEmployee(vlngFKEmployee, ref rdtPaymentSource);
            }
            catch (SqlException)
            {
                blnpass = false;
                throw; // base upper layer(s) to process exception
            }
            catch (Exception)
            {
                blnpass = false;
                throw; // base upper layer(s) to process exception
            }
            return blnpass;
        }
    }
}
