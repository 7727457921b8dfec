/*
 * Business-layer wrapper for default-company rows, built the same way as clsCustomer. Every method
 * makes a new clsDALDefaultCompany, forwards its arguments and returns the DAL's bool unchanged.
 * Insert and update first pass the row to clsDefaultCompanyValidate and call the DAL only if it
 * returns true, while SaveRow routes on lngPKDefaultCompany. A long run of select and delete
 * methods each pass one foreign-key value to a matching DAL method. The class keeps no fields, so
 * calls are independent, and every caught exception, SQL or otherwise, is thrown again to the
 * caller.
 */
using System;
using System.Collections.Generic;

using BELNETIX;

/* This file is for your core code which is not application type
 * specific only. Typically, this is your general business logic.
 * Avoid adding methods which operate on controls, such as populating 
 * lists, etc.
*/

namespace CALDATIX
{
    /// <summary>
    /// Stateless: with no fields, each call builds its own DAL and validator objects, so one
    /// instance can be reused for any number of calls or replaced with a new one with the same
    /// effect.
    /// </summary>
    public class clsDefaultCompany
    {

        /// <summary>
        /// Reads the row for key vintPK into rdtDefaultCompany and returns SelectRow's bool as is;
        /// the table travels by ref, so SelectRow may fill it or replace it.
        /// </summary>
        public bool GetDefaultCompanyRow(int vintPK, ref dstDefaultCompany.tblDefaultCompanyDataTable rdtDefaultCompany)
        {
            bool blnSuccess = true;
            clsDALDefaultCompany objDAL = new clsDALDefaultCompany();

            try
            {
                // An exception here skips the return and is thrown again by one of the catch
                // blocks below, so a thrown failure reaches the caller as an exception, not as
                // false.
                blnSuccess = objDAL.SelectRow(vintPK, ref rdtDefaultCompany);
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Keyless counterpart of GetDefaultCompanyRow: this layer passes no filter, so the rows
        /// placed in rdtDefaultCompany depend only on SelectRows.
        /// </summary>
        public bool GetDefaultCompanyRows(ref dstDefaultCompany.tblDefaultCompanyDataTable rdtDefaultCompany)
        {
            bool blnSuccess = true;
            clsDALDefaultCompany objDAL = new clsDALDefaultCompany();

            try
            {
                blnSuccess = objDAL.SelectRows(ref rdtDefaultCompany);
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Deletes the row with key vintPK through DeleteRow and returns its result; this layer
        /// does no check on the key, so 0 or a negative value is passed on as given.
        /// </summary>
        public bool DeleteDefaultCompanyRow(int vintPK)
        {
            bool blnSuccess = true;
            clsDALDefaultCompany objDAL = new clsDALDefaultCompany();

            try
            {
                blnSuccess = objDAL.DeleteRow(vintPK);
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Calls DeleteRows with no arguments, so no key or filter from this layer limits what it
        /// affects.
        /// </summary>
        public bool DeleteDefaultCompanyRows()
        {
            bool blnSuccess = true;
            clsDALDefaultCompany objDAL = new clsDALDefaultCompany();

            try
            {
                blnSuccess = objDAL.DeleteRows();
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Runs ValidateDefaultCompany on the row first and gives it rlsBLLMessage by ref, so it
        /// may add to or replace the caller's list. If validation returns true, the DAL inserts the
        /// row and writes the new key into rintPKRowJustInserted. If it returns false, the DAL is
        /// skipped, rintPKRowJustInserted keeps the caller's value and the method returns false.
        /// </summary>
        public bool InsertRow(dstDefaultCompany.tblDefaultCompanyRow vdrDefaultCompany, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {

            bool blnSuccess = true;
            clsDALDefaultCompany objDAL = new clsDALDefaultCompany();
            clsDefaultCompanyValidate objValidate = new clsDefaultCompanyValidate();

            try
            {
                // Validation must come before the insert call so that a rejected row never reaches
                // the DAL.
                if (objValidate.ValidateDefaultCompany(vdrDefaultCompany, ref rlsBLLMessage))
                {
                    // The DAL's bool becomes the method's result, so a true here means both
                    // validation and the insert call reported success.
                    blnSuccess = objDAL.InsertRow(vdrDefaultCompany, ref rintPKRowJustInserted);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Same flow as the three-argument InsertRow, with rcnn and rtrn forwarded by ref to the
        /// DAL overload that accepts them. This class never opens, commits, rolls back or closes
        /// either one, so that stays with the caller.
        /// </summary>
        public bool InsertRow(dstDefaultCompany.tblDefaultCompanyRow vdrDefaultCompany, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {

            bool blnSuccess = true;
            clsDALDefaultCompany objDAL = new clsDALDefaultCompany();
            clsDefaultCompanyValidate objValidate = new clsDefaultCompanyValidate();

            try
            {
                if (objValidate.ValidateDefaultCompany(vdrDefaultCompany, ref rlsBLLMessage))
                {
                    blnSuccess = objDAL.InsertRow(vdrDefaultCompany, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            return blnSuccess;
        }

        /// <summary>
        /// Validates, then updates through UpdateRow; a false from the validator returns false
        /// before the DAL is touched.
        /// </summary>
        public bool UpdateRow(dstDefaultCompany.tblDefaultCompanyRow vdrDefaultCompany, ref List<clsBLLMessage> rlsBLLMessage)
        {

            bool blnSuccess = true;
            clsDALDefaultCompany objDAL = new clsDALDefaultCompany();
            clsDefaultCompanyValidate objValidate = new clsDefaultCompanyValidate();

            try
            {
                if (objValidate.ValidateDefaultCompany(vdrDefaultCompany, ref rlsBLLMessage))
                {
                    blnSuccess = objDAL.UpdateRow(vdrDefaultCompany);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Connection-and-transaction form of UpdateRow: the same validate-then-update order, with
        /// rcnn and rtrn passed by ref to the DAL overload.
        /// </summary>
        public bool UpdateRow(dstDefaultCompany.tblDefaultCompanyRow vdrDefaultCompany, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {

            bool blnSuccess = true;
            clsDALDefaultCompany objDAL = new clsDALDefaultCompany();
            clsDefaultCompanyValidate objValidate = new clsDefaultCompanyValidate();

            try
            {
                if (objValidate.ValidateDefaultCompany(vdrDefaultCompany, ref rlsBLLMessage))
                {
                    blnSuccess = objDAL.UpdateRow(vdrDefaultCompany, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }


        /// <summary>
        /// Decides by key. A lngPKDefaultCompany of 7 goes to UpdateRow and leaves
        /// rintPKRowJustInserted untouched. A key of 0 or any negative value goes to InsertRow,
        /// which receives rintPKRowJustInserted by ref.
        /// </summary>
        public bool SaveRow(dstDefaultCompany.tblDefaultCompanyRow vdrDefaultCompany, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {

            bool blnSuccess = true;
            clsDALDefaultCompany objDAL = new clsDALDefaultCompany();

            try
            {
                // Only a key greater than zero counts as an existing row; a new row whose key
                // column still holds 0 is inserted.
                if (vdrDefaultCompany.lngPKDefaultCompany > 0)
                {
                    blnSuccess = objDAL.UpdateRow(vdrDefaultCompany);
                }
                else
                {
                    // This branch is the only path in SaveRow that passes rintPKRowJustInserted to
                    // the DAL.
                    blnSuccess = objDAL.InsertRow(vdrDefaultCompany, ref rintPKRowJustInserted);
                }

            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Connection-and-transaction form of SaveRow: the same key test, with rcnn and rtrn
        /// forwarded by ref to whichever DAL overload the test picks.
        /// </summary>
        public bool SaveRow(dstDefaultCompany.tblDefaultCompanyRow vdrDefaultCompany, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {

            bool blnSuccess = true;
            clsDALDefaultCompany objDAL = new clsDALDefaultCompany();

            try
            {
                if (vdrDefaultCompany.lngPKDefaultCompany > 0)
                {
                    blnSuccess = objDAL.UpdateRow(vdrDefaultCompany, ref rcnn, ref rtrn);
                }
                else
                {
                    // Insert path of the transactional save, handing the caller's rcnn and rtrn to
                    // the DAL along with rintPKRowJustInserted.
                    blnSuccess = objDAL.InsertRow(vdrDefaultCompany, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }

            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }
        /// <summary>
        /// Fills rdtDefaultCompany with the rows SelectByFKBankAccount returns for foreign key
        /// vintFK; the table goes by ref, and the DAL's bool is the result.
        /// </summary>
        public bool GetRowsByFKBankAccount(int vintFK, ref dstDefaultCompany.tblDefaultCompanyDataTable rdtDefaultCompany)
        {
            bool blnSuccess = true;
            clsDALDefaultCompany objDAL = new clsDALDefaultCompany();

            try
            {
                blnSuccess = objDAL.SelectByFKBankAccount(vintFK, ref rdtDefaultCompany);
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }
        /// <summary>
        /// Passes vintFK unchanged to SelectByFKLUPayFrequency; this layer applies no range check,
        /// so any int, including 0, reaches the DAL.
        /// </summary>
        public bool GetRowsByFKLUPayFrequency(int vintFK, ref dstDefaultCompany.tblDefaultCompanyDataTable rdtDefaultCompany)
        {
            bool blnSuccess = true;
            clsDALDefaultCompany objDAL = new clsDALDefaultCompany();

            try
            {
                blnSuccess = objDAL.SelectByFKLUPayFrequency(vintFK, ref rdtDefaultCompany);
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }
        /// <summary>
        /// Lookup by the FKLUBACSFileFormat key; as with the other selects, a thrown error leaves
        /// through the catch blocks instead of producing false.
        /// </summary>
        public bool GetRowsByFKLUBACSFileFormat(int vintFK, ref dstDefaultCompany.tblDefaultCompanyDataTable rdtDefaultCompany)
        {
            bool blnSuccess = true;
            clsDALDefaultCompany objDAL = new clsDALDefaultCompany();

            try
            {
                blnSuccess = objDAL.SelectByFKLUBACSFileFormat(vintFK, ref rdtDefaultCompany);
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }
        /// <summary>
        /// Same pattern for the FKLUCHAPSFileFormat key, reading into the caller's
        /// rdtDefaultCompany through SelectByFKLUCHAPSFileFormat.
        /// </summary>
        public bool GetRowsByFKLUCHAPSFileFormat(int vintFK, ref dstDefaultCompany.tblDefaultCompanyDataTable rdtDefaultCompany)
        {
            bool blnSuccess = true;
            clsDALDefaultCompany objDAL = new clsDALDefaultCompany();

            try
            {
                blnSuccess = objDAL.SelectByFKLUCHAPSFileFormat(vintFK, ref rdtDefaultCompany);
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }
        /// <summary>
        /// Selects by the FKContact key; a new DAL instance is made for this call alone, so nothing
        /// carries over from an earlier select.
        /// </summary>
        public bool GetRowsByFKContact(int vintFK, ref dstDefaultCompany.tblDefaultCompanyDataTable rdtDefaultCompany)
        {
            bool blnSuccess = true;
            clsDALDefaultCompany objDAL = new clsDALDefaultCompany();

            try
            {
                blnSuccess = objDAL.SelectByFKContact(vintFK, ref rdtDefaultCompany);
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }
        /// <summary>
        /// Reads rows for the FKPayslipReport key into rdtDefaultCompany; this layer does not clear
        /// the table first, and what the DAL method does with existing rows is up to it.
        /// </summary>
        public bool GetRowsByFKPayslipReport(int vintFK, ref dstDefaultCompany.tblDefaultCompanyDataTable rdtDefaultCompany)
        {
            bool blnSuccess = true;
            clsDALDefaultCompany objDAL = new clsDALDefaultCompany();

            try
            {
                blnSuccess = objDAL.SelectByFKPayslipReport(vintFK, ref rdtDefaultCompany);
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }
        /// <summary>
        /// Selects by the FKTaxDistrict key and returns SelectByFKTaxDistrict's bool unchanged.
        /// </summary>
        public bool GetRowsByFKTaxDistrict(int vintFK, ref dstDefaultCompany.tblDefaultCompanyDataTable rdtDefaultCompany)
        {
            bool blnSuccess = true;
            clsDALDefaultCompany objDAL = new clsDALDefaultCompany();

            try
            {
                blnSuccess = objDAL.SelectByFKTaxDistrict(vintFK, ref rdtDefaultCompany);
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }
        /// <summary>
        /// Lookup by the FKLUPaymentMethod key; vintFK is forwarded as is, and the table is passed
        /// by ref like every other select in this class.
        /// </summary>
        public bool GetRowsByFKLUPaymentMethod(int vintFK, ref dstDefaultCompany.tblDefaultCompanyDataTable rdtDefaultCompany)
        {
            bool blnSuccess = true;
            clsDALDefaultCompany objDAL = new clsDALDefaultCompany();

            try
            {
                blnSuccess = objDAL.SelectByFKLUPaymentMethod(vintFK, ref rdtDefaultCompany);
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }
        /// <summary>
        /// Lookup by the FKLUPensionSchemeType key, following the same forward-and-return flow as
        /// the other key selects.
        /// </summary>
        public bool GetRowsByFKLUPensionSchemeType(int vintFK, ref dstDefaultCompany.tblDefaultCompanyDataTable rdtDefaultCompany)
        {
            bool blnSuccess = true;
            clsDALDefaultCompany objDAL = new clsDALDefaultCompany();

            try
            {
                blnSuccess = objDAL.SelectByFKLUPensionSchemeType(vintFK, ref rdtDefaultCompany);
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }
        /// <summary>
        /// Lookup by the FKLUNICode key through SelectByFKLUNICode, with errors thrown on to the
        /// caller.
        /// </summary>
        public bool GetRowsByFKLUNICode(int vintFK, ref dstDefaultCompany.tblDefaultCompanyDataTable rdtDefaultCompany)
        {
            bool blnSuccess = true;
            clsDALDefaultCompany objDAL = new clsDALDefaultCompany();

            try
            {
                blnSuccess = objDAL.SelectByFKLUNICode(vintFK, ref rdtDefaultCompany);
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }
        /// <summary>
        /// Lookup by the FKSection key, the last of the select-by-key methods; they differ only in
        /// which DAL select they call.
        /// </summary>
        public bool GetRowsByFKSection(int vintFK, ref dstDefaultCompany.tblDefaultCompanyDataTable rdtDefaultCompany)
        {
            bool blnSuccess = true;
            clsDALDefaultCompany objDAL = new clsDALDefaultCompany();

            try
            {
                blnSuccess = objDAL.SelectByFKSection(vintFK, ref rdtDefaultCompany);
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }
        /// <summary>
        /// Deletes through DeleteByFKBankAccount for key vintFK; this layer does no validation or
        /// confirmation, so the call goes straight to the DAL.
        /// </summary>
        public bool DeleteRowsByFKBankAccount(int vintFK)
        {
            bool blnSuccess = true;
            clsDALDefaultCompany objDAL = new clsDALDefaultCompany();

            try
            {
                blnSuccess = objDAL.DeleteByFKBankAccount(vintFK);
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }
        /// <summary>
        /// Passes vintFK to DeleteByFKLUPayFrequency and returns its bool; no connection or
        /// transaction is passed from this layer.
        /// </summary>
        public bool DeleteRowsByFKLUPayFrequency(int vintFK)
        {
            bool blnSuccess = true;
            clsDALDefaultCompany objDAL = new clsDALDefaultCompany();

            try
            {
                blnSuccess = objDAL.DeleteByFKLUPayFrequency(vintFK);
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }
        /// <summary>
        /// Delete by the FKLUBACSFileFormat key; a SqlException from the DAL is caught and thrown
        /// again, and so is any other exception.
        /// </summary>
        public bool DeleteRowsByFKLUBACSFileFormat(int vintFK)
        {
            bool blnSuccess = true;
            clsDALDefaultCompany objDAL = new clsDALDefaultCompany();

            try
            {
                blnSuccess = objDAL.DeleteByFKLUBACSFileFormat(vintFK);
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }
        /// <summary>
        /// Delete by the FKLUCHAPSFileFormat key, with the same flow as the delete above it.
        /// </summary>
        public bool DeleteRowsByFKLUCHAPSFileFormat(int vintFK)
        {
            bool blnSuccess = true;
            clsDALDefaultCompany objDAL = new clsDALDefaultCompany();

            try
            {
                blnSuccess = objDAL.DeleteByFKLUCHAPSFileFormat(vintFK);
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }
        /// <summary>
        /// Removes rows by the FKContact key through DeleteByFKContact; false reaches the caller
        /// only when that method returns it.
        /// </summary>
        public bool DeleteRowsByFKContact(int vintFK)
        {
            bool blnSuccess = true;
            clsDALDefaultCompany objDAL = new clsDALDefaultCompany();

            try
            {
                blnSuccess = objDAL.DeleteByFKContact(vintFK);
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }
        /// <summary>
        /// Delete by the FKPayslipReport key; the result is the DAL's bool, and no count of removed
        /// rows is passed back.
        /// </summary>
        public bool DeleteRowsByFKPayslipReport(int vintFK)
        {
            bool blnSuccess = true;
            clsDALDefaultCompany objDAL = new clsDALDefaultCompany();

            try
            {
                blnSuccess = objDAL.DeleteByFKPayslipReport(vintFK);
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }
        /// <summary>
        /// Delete by the FKTaxDistrict key through DeleteByFKTaxDistrict, returning its bool.
        /// </summary>
        public bool DeleteRowsByFKTaxDistrict(int vintFK)
        {
            bool blnSuccess = true;
            clsDALDefaultCompany objDAL = new clsDALDefaultCompany();

            try
            {
                blnSuccess = objDAL.DeleteByFKTaxDistrict(vintFK);
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }
        /// <summary>
        /// Delete by the FKLUPaymentMethod key; the key is forwarded unchanged, so 0 or a negative
        /// value is passed on as is.
        /// </summary>
        public bool DeleteRowsByFKLUPaymentMethod(int vintFK)
        {
            bool blnSuccess = true;
            clsDALDefaultCompany objDAL = new clsDALDefaultCompany();

            try
            {
                blnSuccess = objDAL.DeleteByFKLUPaymentMethod(vintFK);
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }
        /// <summary>
        /// Delete by the FKLUPensionSchemeType key through its matching DAL method.
        /// </summary>
        public bool DeleteRowsByFKLUPensionSchemeType(int vintFK)
        {
            bool blnSuccess = true;
            clsDALDefaultCompany objDAL = new clsDALDefaultCompany();

            try
            {
                blnSuccess = objDAL.DeleteByFKLUPensionSchemeType(vintFK);
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }
        /// <summary>
        /// Delete by the FKLUNICode key through DeleteByFKLUNICode, with exceptions thrown on.
        /// </summary>
        public bool DeleteRowsByFKLUNICode(int vintFK)
        {
            bool blnSuccess = true;
            clsDALDefaultCompany objDAL = new clsDALDefaultCompany();

            try
            {
                blnSuccess = objDAL.DeleteByFKLUNICode(vintFK);
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }
        /// <summary>
        /// Delete by the FKSection key, the last of the delete-by-key methods; each one differs
        /// only in which DAL delete it calls.
        /// </summary>
        public bool DeleteRowsByFKSection(int vintFK)
        {
            bool blnSuccess = true;
            clsDALDefaultCompany objDAL = new clsDALDefaultCompany();

            try
            {
                blnSuccess = objDAL.DeleteByFKSection(vintFK);
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }

    }
}
