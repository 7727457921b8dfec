using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using BELNETIX;

namespace CALDATIX
{
    /// <summary>
    /// Business-layer front for the company standard GL settings. Every method builds a fresh
    /// clsDALCompanyStandardGL for its one call and the class keeps no fields, so an instance can
    /// be shared or discarded freely. Only the methods named InsertRow and UpdateRow call
    /// ValidateCompanyStandardGL. Reads, deletes and SaveRow go straight to the data layer.
    /// </summary>
    public class clsCompanyStandardGL
    {
        #region Run my own functions
        /// <summary>
        /// Function to Get Company Standard GL Data Record
        /// </summary>
        /// <param name="vintPK">vintPK: The Primary key of the row to be returned</param>
        /// <param name="rdtCompanyStandardGL">rdtCompanyStandardGL: The Data Table of Company Standard GL to be returned</param>
        /// <returns>True on success else False on fail</returns>
        public bool GetCompanyStandardGLRow(Int32 vintPK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            //Valid True
            bool blnRecordExists = true;
            //Data Access Layer Functions
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();

            // SqlException has to be caught before Exception: it derives from Exception, so the
            // reverse order would not compile. Both handlers rethrow, so a failure reaches the
            // caller as an exception and never as a false result. The table is passed by ref, so
            // the data layer can fill it or swap in a new instance, and the caller's variable sees
            // either.
            try
            {
                //Run the data layer function to get the company standard GL record
                blnRecordExists = clsDALCompanyStandardGLActions.SelectRow(vintPK, ref rdtCompanyStandardGL);
            }
            catch (SqlException SQLexc)
            {
                //Valid False
                blnRecordExists = false;
                //Push the error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Valid False
                blnRecordExists = false;
                //Push the error
                throw exc;
            }
            //Return the result
            return blnRecordExists;
        }

        /// <summary>
        /// Function to Get Company Standard GL Data Records
        /// </summary>
        /// <param name="rdtCompanyStandardGL">rdtCompanyStandardGL: The Data Table of Company Standard GL to be returned</param>
        /// <returns>True on success else False on fail</returns>
        public bool GetCompanyStandardGLRows(ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            //Valid True
            bool blnRecordsExists = true;
            //Data Access Layer Functions
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();

            // Same pattern as the single-row read: the data layer's bool is returned as is, and
            // any exception is rethrown to the caller. No filter is passed, so which rows come
            // back is decided entirely in the data layer.
            try
            {
                //Run the data layer function to get the company standard GL records
                blnRecordsExists = clsDALCompanyStandardGLActions.SelectRows(ref rdtCompanyStandardGL);
            }
            catch (SqlException SQLexc)
            {
                //Valid False
                blnRecordsExists = false;
                //Push the error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Valid False
                blnRecordsExists = false;
                //Push the error
                throw exc;
            }
            //Return the result
            return blnRecordsExists;
        }

        /// <summary>
        /// Function to Delete a compnay standard GL
        /// </summary>
        /// <param name="vintPK">vintPK: The Primary key of the row to be deleted</param>
        /// <returns>True on success else False on fail</returns>
        public bool DeleteCompanyStandardGLRow(Int32 vintPK)
        {
            //Valid True
            bool blnActionOK = true;
            
            //Run Delete Function
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();

            // Deletes by primary key with no check here on other records that refer to the row. A
            // database refusal comes back as the rethrown SqlException, not as false.
            try
            {
                //Call Delete Row
                blnActionOK = clsDALCompanyStandardGLActions.DeleteRow(vintPK);
            }
            catch (SqlException SQLexc)
            {
                //Valid False
                blnActionOK = false;
                //Push the error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Valid False
                blnActionOK = false;
                //Push the error
                throw exc;
            }
            // blnActionOK can only hold the data layer's answer at this point, because both catch
            // blocks leave by throwing.
            return blnActionOK;
        }
        /// <summary>
        /// Function to Delete all company standard GL rows
        /// </summary>
        /// <returns>True on success else False on fail</returns>
        public bool DeleteCompanyStandardGLRows()
        {
            //Valid True
            bool blnActionOK = true;

            //Run Delete Function
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();

            // DeleteRows is given no company or key. Nothing in this method limits the delete to
            // one company's settings, so callers must be sure the whole set is meant to go.
            try
            {
                //Call Delete Rows
                blnActionOK = clsDALCompanyStandardGLActions.DeleteRows();
            }
            catch (SqlException SQLexc)
            {
                //Valid False
                blnActionOK = false;
                //Push the error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Valid False
                blnActionOK = false;
                //Push the error
                throw exc;
            }
            // The result is the data layer's answer. A failure in the delete leaves as an
            // exception.
            return blnActionOK;
        }
        /// <summary>
        /// Function to Insert a company standard GL
        /// </summary>
        /// <param name="vdrCompanyStandardGL">vdrCompanyStandardGL: The row to be Inserted</param>
        /// <param name="rintPKRowJustInserted">rintPKRowJustInserted: Required Field to Return the the Row just inserted PK</param>
        /// <param name="rlsBLLMessage">rlsBLLMessage: Required Field to Return The Validation Error</param>
        /// <returns>True on success else False on fail</returns>
        public bool InsertRow(dstCompanyStandardGL.tblCompanyStandardGLRow vdrCompanyStandardGL, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            //Valid True
            bool blnActionOK = true;
            //CompanyStandardGL standard gl DataAccess Layer Function
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            //standard gl Validation Class
            clsCompanyStandardGLValidate clsCompanyStandardGLValidateActions = new clsCompanyStandardGLValidate();

            // The data layer is reached only when ValidateCompanyStandardGL returns true.
            // Otherwise nothing is written and false comes back with rlsBLLMessage as the
            // validator left it. When validation fails, rintPKRowJustInserted is not passed
            // anywhere and keeps the caller's value.
            try
            {
                //Validate the Company standard gl
                if (clsCompanyStandardGLValidateActions.ValidateCompanyStandardGL(vdrCompanyStandardGL, ref rlsBLLMessage))
                {
                    //Insert Row
                    blnActionOK = clsDALCompanyStandardGLActions.InsertRow(vdrCompanyStandardGL, ref rintPKRowJustInserted);
                }
                else
                {
                    //Invalid
                    blnActionOK = false;
                }
            }
            catch (SqlException SQLexc)
            {
                //Valid False
                blnActionOK = false;
                //Push the error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Valid False
                blnActionOK = false;
                //Push the error
                throw exc;
            }
            // False covers both a failed validation and a false from the data layer. Any
            // exception, including one thrown by the validator, leaves through the catch blocks
            // instead.
            return blnActionOK;
        }
        /// <summary>
        /// Function to Insert a company standard GL
        /// </summary>
        /// <param name="vdrCompanyStandardGL">vdrCompanyStandardGL: The row to be Inserted</param>
        /// <param name="rintPKRowJustInserted">rintPKRowJustInserted: Required Field to Return the the Row just inserted PK</param>
        /// <param name="rlsBLLMessage">rlsBLLMessage: Required Field to Return The Validation Error</param>
        /// <param name="rcnn">rcnn: A pointer to a connection</param>
        /// <param name="rtrn">rtrn: A pointer to a transaction</param> 
        /// <returns>True on success else False on fail</returns>
        public bool InsertRow(dstCompanyStandardGL.tblCompanyStandardGLRow vdrCompanyStandardGL, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            //Valid True
            bool blnActionOK = true;
            //Company standardGL DataAccess Layer Function
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            //standardGL Validation Class
            clsCompanyStandardGLValidate clsCompanyStandardGLValidateActions = new clsCompanyStandardGLValidate();

            // Validation runs before any database work, so a row that fails it never reaches the
            // caller's connection or transaction. On failure the method returns false with
            // rlsBLLMessage as the validator left it. rcnn and rtrn are then left untouched for
            // the caller to commit or roll back.
            try
            {
                //Validate the Company standardGL
                if (clsCompanyStandardGLValidateActions.ValidateCompanyStandardGL(vdrCompanyStandardGL, ref rlsBLLMessage))
                {
                    //Insert Row
                    blnActionOK = clsDALCompanyStandardGLActions.InsertRow(vdrCompanyStandardGL, ref rintPKRowJustInserted, ref  rcnn, ref  rtrn);
                }
                else
                {
                    //Invalid
                    blnActionOK = false;
                }
            }
            catch (SqlException SQLexc)
            {
                //Valid False
                blnActionOK = false;
                //Push the error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Valid False
                blnActionOK = false;
                //Push the error
                throw exc;
            }
            // False here covers both a failed validation and a false from the data layer. Either
            // way this method has not ended the caller's transaction.
            return blnActionOK;
        }
        /// <summary>
        /// Function to Update A Ccompany standardGL
        /// </summary>
        /// <param name="vdrCompanyStandardGL">vdrCompanyStandardGL: The Data row to Update</param>
        /// <param name="rlsBLLMessage">rlsBLLMessage: Required Field to Return The Validation Error</param>
        /// <returns>True on Success else False on Fail</returns>
        public bool UpdateRow(dstCompanyStandardGL.tblCompanyStandardGLRow vdrCompanyStandardGL, ref List<clsBLLMessage> rlsBLLMessage)
        {
            //Valid True
            bool blnActionOK = true;
            //Company standardGL DataAccess Layer Function
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            //standardGL Validation Class
            clsCompanyStandardGLValidate clsCompanyStandardGLValidateActions = new clsCompanyStandardGLValidate();

            // The update is sent only after ValidateCompanyStandardGL returns true. An invalid row
            // leaves the stored row as it was and returns false.
            try
            {
                //Validate the Company standardGL
                if (clsCompanyStandardGLValidateActions.ValidateCompanyStandardGL(vdrCompanyStandardGL, ref rlsBLLMessage))
                {
                    //Update Row
                    blnActionOK = clsDALCompanyStandardGLActions.UpdateRow(vdrCompanyStandardGL);
                }
                else
                {
                    //Invalid
                    blnActionOK = false;
                }
            }
            catch (SqlException SQLexc)
            {
                //Valid False
                blnActionOK = false;
                //Push the error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Valid False
                blnActionOK = false;
                //Push the error
                throw exc;
            }
            // False covers both a failed validation and a false from the data layer. An exception
            // from either step reaches the caller instead of a result.
            return blnActionOK;
        }
        /// <summary>
        /// Function to Update A Ccompany standardGL
        /// </summary>
        /// <param name="vdrCompanyStandardGL">vdrCompanyStandardGL: The Data row to Update</param>
        /// <param name="rlsBLLMessage">rlsBLLMessage: Required Field to Return The Validation Error</param>
        /// <param name="rcnn">rcnn: A pointer to a connection</param>
        /// <param name="rtrn">rtrn: A pointer to a transaction</param> 
        /// <returns>True on Success else False on Fail</returns>
        public bool UpdateRow(dstCompanyStandardGL.tblCompanyStandardGLRow vdrCompanyStandardGL, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            //Valid True
            bool blnActionOK = true;
            //Company standardGL DataAccess Layer Function
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            //standardGL Validation Class
            clsCompanyStandardGLValidate clsCompanyStandardGLValidateActions = new clsCompanyStandardGLValidate();

            // The update reaches the data layer only when ValidateCompanyStandardGL returns true.
            // rcnn and rtrn are passed by ref, so any reassignment made in the data layer reaches
            // the caller's variables.
            try
            {
                //Validate the Company standardGL
                if (clsCompanyStandardGLValidateActions.ValidateCompanyStandardGL(vdrCompanyStandardGL, ref rlsBLLMessage))
                {
                    //Update Row
                    blnActionOK = clsDALCompanyStandardGLActions.UpdateRow(vdrCompanyStandardGL, ref rcnn, ref  rtrn);
                }
                else
                {
                    //Invalid
                    blnActionOK = false;
                }
            }
            catch (SqlException SQLexc)
            {
                //Valid False
                blnActionOK = false;
                //Push the error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Valid False
                blnActionOK = false;
                //Push the error
                throw exc;
            }
            // False covers both a failed validation and a false from the data layer. The caller's
            // transaction is still open either way and must be finished by the caller.
            return blnActionOK;
        }
        /// <summary>
        /// Function to Save A Row
        /// </summary>
        /// <param name="vdrCompanyStandardGL">vdrCompanyStandardGL: The Data row to Save</param>
        /// <param name="rintPKRowJustInserted">rintPKRowJustInserted: Required Field to Return the the Row just inserted PK</param>
        /// <param name="rlsBLLMessage">rlsBLLMessage: Required Field to Return The Validation Error</param>
        /// <returns>True on Success else False on Fail</returns>
        public bool SaveRow(dstCompanyStandardGL.tblCompanyStandardGLRow vdrCompanyStandardGL, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            //Valid True
            bool blnActionOK = true;
            //Company standardGL DataAccess Layer Function
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();

            // The branch keys off the row's own primary key. A value above zero is treated as an
            // existing row and updated, and zero or below as a new row and inserted. For example,
            // lngPKCompanyStandardGL 42 goes to UpdateRow, while 0 goes to InsertRow and the new
            // key comes back through rintPKRowJustInserted. No validation runs on either branch.
            try
            {
                   
                //Check if Its a new row or not
                if (vdrCompanyStandardGL.lngPKCompanyStandardGL > 0)
                {
                    //Update Row
                    blnActionOK = clsDALCompanyStandardGLActions.UpdateRow(vdrCompanyStandardGL);
                }
                else
                {
                    //Insert Row
                    blnActionOK = clsDALCompanyStandardGLActions.InsertRow(vdrCompanyStandardGL, ref  rintPKRowJustInserted);
                }
            }
            catch (SqlException SQLexc)
            {
                //Valid False
                blnActionOK = false;
                //Push the error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Valid False
                blnActionOK = false;
                //Push the error
                throw exc;
            }
            // Only the insert branch passes rintPKRowJustInserted on, so after an update it still
            // holds whatever the caller put in. Read it only when the row had no positive key.
            return blnActionOK;
        }
        /// <summary>
        /// Function to Save A Row
        /// </summary>
        /// <param name="vdrCompanyStandardGL">vdrCompanyStandardGL: The Data row to Save</param>
        /// <param name="rintPKRowJustInserted">rintPKRowJustInserted: Required Field to Return the the Row just inserted PK</param>
        /// <param name="rlsBLLMessage">rlsBLLMessage: Required Field to Return The Validation Error</param>
        /// <param name="rcnn">rcnn: A pointer to a connection</param>
        /// <param name="rtrn">rtrn: A pointer to a transaction</param> 
        /// <returns>True on Success else False on Fail</returns>
        public bool SaveRow(dstCompanyStandardGL.tblCompanyStandardGLRow vdrCompanyStandardGL, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            //Valid True
            bool blnActionOK = true;
            //Company standardGL DataAccess Layer Function
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();

            // Same rule as the overload without a transaction: a key above zero updates, and zero
            // or below inserts. Both branches hand the caller's rcnn and rtrn to the data layer.
            // Nothing here opens, commits, rolls back or closes them, so that stays with the
            // caller.
            try
            {
                //Check if Its a new row or not
                if (vdrCompanyStandardGL.lngPKCompanyStandardGL > 0)
                {
                    //Update Row
                    blnActionOK = clsDALCompanyStandardGLActions.UpdateRow(vdrCompanyStandardGL, ref  rcnn, ref  rtrn);
                }
                else
                {
                    //Insert Row
                    blnActionOK = clsDALCompanyStandardGLActions.InsertRow(vdrCompanyStandardGL, ref rintPKRowJustInserted, ref  rcnn, ref  rtrn);
                }
            }
            catch (SqlException SQLexc)
            {
                //Valid False
                blnActionOK = false;
                //Push the error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Valid False
                blnActionOK = false;
                //Push the error
                throw exc;
            }
            // rintPKRowJustInserted is touched only on the insert branch. After an update it keeps
            // the value the caller passed in.
            return blnActionOK;
        }
        #endregion
        #region Auto Generated functions

        /// <summary>
        /// Get Rows by FKCompany
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the Company</param>
        /// <param name="rdtCompanyStandardGL">rdtCompanyStandardGL: data table to be passed back</param>
        /// <returns>True on success else False on fail</returns>
        public bool GetRowsByFKCompany(Int32 vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            // No check is made here on vintFK. It goes to the data layer as given, and the data
            // layer's bool comes back unchanged.
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Lists the settings held for one company. This is the lookup to use when a single
                // company's GL mapping is wanted. The account lookups below take only an account
                // key.
                blnResult = clsDALCompanyStandardGLActions.SelectByFKCompany(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            // Both catch blocks rethrow, so a returned value always comes from the data layer call
            // above.
            return blnResult;
        }
        /// <summary>
        /// Get Rows by FKBS_TaxPaid
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the BalanceSheet for taxpaid</param>
        /// <param name="rdtCompanyStandardGL">rdtCompanyStandardGL: data table to be passed back</param>
        /// <returns>True on success else False on fail</returns>
        public bool GetRowsByFKBS_TaxPaid(Int32 vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Finds settings rows by the balance-sheet tax-paid account key alone. No company
                // key is passed, so the filter is that one account.
                blnResult = clsDALCompanyStandardGLActions.SelectByFKBS_TaxPaid(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Get Rows by FKBS_NetEmployeeNI
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the BalanceSheet for netEmployeeNI</param>
        /// <param name="rdtCompanyStandardGL">rdtCompanyStandardGL: data table to be passed back</param>
        /// <returns>True on success else False on fail</returns>
        public bool GetRowsByFKBS_NetEmployeeNI(Int32 vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Finds settings rows by the balance-sheet employee NI account key alone. Employer
                // NI has separate BS and PL columns with their own lookups.
                blnResult = clsDALCompanyStandardGLActions.SelectByFKBS_NetEmployeeNI(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Get Rows by FKBS_NetEmployerNI
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the BalanceSheet for netEmployerNI</param>
        /// <param name="rdtCompanyStandardGL">rdtCompanyStandardGL: data table to be passed back</param>
        /// <returns>True on success else False on fail</returns>
        public bool GetRowsByFKBS_NetEmployerNI(Int32 vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Finds settings rows by the balance-sheet employer NI account key.
                // PL_NetEmployerNI is a separate column with its own lookup,
                // GetRowsByFKPL_NetEmployerNI.
                blnResult = clsDALCompanyStandardGLActions.SelectByFKBS_NetEmployerNI(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Get Rows by FKBS_EmployeePension
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the BalanceSheet for Employee Pension</param>
        /// <param name="rdtCompanyStandardGL">rdtCompanyStandardGL: data table to be passed back</param>
        /// <returns>True on success else False on fail</returns>
        public bool GetRowsByFKBS_EmployeePension(Int32 vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Finds settings rows by the balance-sheet employee pension account key. The
                // employer pension side has its own BS and PL lookups.
                blnResult = clsDALCompanyStandardGLActions.SelectByFKBS_EmployeePension(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Get Rows by FKBS_EmployerPension
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the BalanceSheet for Employer Pension</param>
        /// <param name="rdtCompanyStandardGL">rdtCompanyStandardGL: data table to be passed back</param>
        /// <returns>True on success else False on fail</returns>
        public bool GetRowsByFKBS_EmployerPension(Int32 vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Finds settings rows by the balance-sheet employer pension account key. The
                // payroll-ledger employer pension column is searched by
                // GetRowsByFKPL_EmployerPension instead.
                blnResult = clsDALCompanyStandardGLActions.SelectByFKBS_EmployerPension(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Get Rows by FKBS_StudentLoan
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the BalanceSheet for Student Loan</param>
        /// <param name="rdtCompanyStandardGL">rdtCompanyStandardGL: data table to be passed back</param>
        /// <returns>True on success else False on fail</returns>
        public bool GetRowsByFKBS_StudentLoan(Int32 vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Finds settings rows by the balance-sheet student loan account key alone, with no
                // company key in the call.
                blnResult = clsDALCompanyStandardGLActions.SelectByFKBS_StudentLoan(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Get Rows by FKBS_NetPay
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the BalanceSheet for NetPay</param>
        /// <param name="rdtCompanyStandardGL">rdtCompanyStandardGL: data table to be passed back</param>
        /// <returns>True on success else False on fail</returns>
        public bool GetRowsByFKBS_NetPay(Int32 vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Finds settings rows by the balance-sheet net pay account key. Only this one
                // column is matched, so rows that use the same key elsewhere are not returned by
                // this call.
                blnResult = clsDALCompanyStandardGLActions.SelectByFKBS_NetPay(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Get Rows by FKBS_SSPRecovery
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the BalanceSheet for SSPRecovery</param>
        /// <param name="rdtCompanyStandardGL">rdtCompanyStandardGL: data table to be passed back</param>
        /// <returns>True on success else False on fail</returns>
        public bool GetRowsByFKBS_SSPRecovery(Int32 vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Finds settings rows by the balance-sheet SSP recovery account key. SSP settings
                // are also held in PL_SSPPaid and PL_SSPRecovery, each with its own lookup.
                blnResult = clsDALCompanyStandardGLActions.SelectByFKBS_SSPRecovery(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Get Rows by FKBS_SMPRecovery
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the BalanceSheet for SMPRecovery</param>
        /// <param name="rdtCompanyStandardGL">rdtCompanyStandardGL: data table to be passed back</param>
        /// <returns>True on success else False on fail</returns>
        public bool GetRowsByFKBS_SMPRecovery(Int32 vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Finds settings rows by the balance-sheet SMP recovery account key. SMP also has
                // BS_SMPCompensation, PL_SMPPaid, PL_SMPRecovery and PL_SMPCompensation columns,
                // each looked up separately.
                blnResult = clsDALCompanyStandardGLActions.SelectByFKBS_SMPRecovery(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Get Rows by FKBS_SMPCompensation
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the BalanceSheet for SMPCompensation</param>
        /// <param name="rdtCompanyStandardGL">rdtCompanyStandardGL: data table to be passed back</param>
        /// <returns>True on success else False on fail</returns>
        public bool GetRowsByFKBS_SMPCompensation(Int32 vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Finds settings rows by the balance-sheet SMP compensation account key. The
                // recovery column for SMP is matched by GetRowsByFKBS_SMPRecovery, not here.
                blnResult = clsDALCompanyStandardGLActions.SelectByFKBS_SMPCompensation(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Get Rows by FKBS_SAPRecovery
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the BalanceSheet for SAPRecovery</param>
        /// <param name="rdtCompanyStandardGL">rdtCompanyStandardGL: data table to be passed back</param>
        /// <returns>True on success else False on fail</returns>
        public bool GetRowsByFKBS_SAPRecovery(Int32 vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Finds settings rows by the balance-sheet SAP recovery account key. SAP is spread
                // over five columns in all, two on the balance sheet and three in the payroll
                // ledger.
                blnResult = clsDALCompanyStandardGLActions.SelectByFKBS_SAPRecovery(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Get Rows by FKBS_SAPCompensation
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the BalanceSheet for SAPCompensation</param>
        /// <param name="rdtCompanyStandardGL">rdtCompanyStandardGL: data table to be passed back</param>
        /// <returns>True on success else False on fail</returns>
        public bool GetRowsByFKBS_SAPCompensation(Int32 vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Finds settings rows by the balance-sheet SAP compensation account key alone.
                blnResult = clsDALCompanyStandardGLActions.SelectByFKBS_SAPCompensation(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Get Rows by FKBS_SPPRecovery
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the BalanceSheet for SPPRecovery</param>
        /// <param name="rdtCompanyStandardGL">rdtCompanyStandardGL: data table to be passed back</param>
        /// <returns>True on success else False on fail</returns>
        public bool GetRowsByFKBS_SPPRecovery(Int32 vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Finds settings rows by the balance-sheet SPP recovery account key. The SPP
                // compensation and payroll-ledger SPP columns each have their own lookup.
                blnResult = clsDALCompanyStandardGLActions.SelectByFKBS_SPPRecovery(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Get Rows by FKBS_SPPCompensation
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the BalanceSheet for SPPCompensation</param>
        /// <param name="rdtCompanyStandardGL">rdtCompanyStandardGL: data table to be passed back</param>
        /// <returns>True on success else False on fail</returns>
        public bool GetRowsByFKBS_SPPCompensation(Int32 vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Finds settings rows by the balance-sheet SPP compensation account key alone,
                // with no company key in the call.
                blnResult = clsDALCompanyStandardGLActions.SelectByFKBS_SPPCompensation(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Get Rows by FKBS_ASPRecovery
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the BalanceSheet for ASPRecovery</param>
        /// <param name="rdtCompanyStandardGL">rdtCompanyStandardGL: data table to be passed back</param>
        /// <returns>True on success else False on fail</returns>
        public bool GetRowsByFKBS_ASPRecovery(Int32 vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Finds settings rows by the balance-sheet ASP recovery account key. ASP also has
                // BS_ASPCompensation and three payroll-ledger columns.
                blnResult = clsDALCompanyStandardGLActions.SelectByFKBS_ASPRecovery(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Get Rows by FKBS_ASPCompensation
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the BalanceSheet for ASPCompensation</param>
        /// <param name="rdtCompanyStandardGL">rdtCompanyStandardGL: data table to be passed back</param>
        /// <returns>True on success else False on fail</returns>
        public bool GetRowsByFKBS_ASPCompensation(Int32 vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Finds settings rows by the balance-sheet ASP compensation account key alone.
                blnResult = clsDALCompanyStandardGLActions.SelectByFKBS_ASPCompensation(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Get Rows by FKBS_AEODeductions
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the BalanceSheet for AEO Deductions</param>
        /// <param name="rdtCompanyStandardGL">rdtCompanyStandardGL: data table to be passed back</param>
        /// <returns>True on success else False on fail</returns>
        public bool GetRowsByFKBS_AEODeductions(Int32 vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Finds settings rows by the balance-sheet AEO deductions account key. The AEO
                // admin charges column sits in the payroll ledger and is looked up by
                // GetRowsByFKPL_AEOAdminCharges.
                blnResult = clsDALCompanyStandardGLActions.SelectByFKBS_AEODeductions(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Get Rows by FKBS_LoanDeductions
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the BalanceSheet for Loan Deductions</param>
        /// <param name="rdtCompanyStandardGL">rdtCompanyStandardGL: data table to be passed back</param>
        /// <returns>True on success else False on fail</returns>
        public bool GetRowsByFKBS_LoanDeductions(Int32 vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Finds settings rows by the balance-sheet loan deductions account key alone, with
                // no company key in the call.
                blnResult = clsDALCompanyStandardGLActions.SelectByFKBS_LoanDeductions(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Get Rows by FKPL_BasicPay
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the PayrollLedger for Basic Pay</param>
        /// <param name="rdtCompanyStandardGL">rdtCompanyStandardGL: data table to be passed back</param>
        /// <returns>True on success else False on fail</returns>
        public bool GetRowsByFKPL_BasicPay(Int32 vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Finds settings rows by the payroll-ledger basic pay account key. Total gross pay
                // is a separate column with its own lookup.
                blnResult = clsDALCompanyStandardGLActions.SelectByFKPL_BasicPay(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Get Rows by FKPL_TotalGrossPay
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the PayrollLedger for Gross Pay</param>
        /// <param name="rdtCompanyStandardGL">rdtCompanyStandardGL: data table to be passed back</param>
        /// <returns>True on success else False on fail</returns>
        public bool GetRowsByFKPL_TotalGrossPay(Int32 vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Finds settings rows by the payroll-ledger total gross pay account key. Basic pay
                // is matched by GetRowsByFKPL_BasicPay, not here.
                blnResult = clsDALCompanyStandardGLActions.SelectByFKPL_TotalGrossPay(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Get Rows by FKPL_EmployerPension
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the PayrollLedger for Employer Pension</param>
        /// <param name="rdtCompanyStandardGL">rdtCompanyStandardGL: data table to be passed back</param>
        /// <returns>True on success else False on fail</returns>
        public bool GetRowsByFKPL_EmployerPension(Int32 vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Finds settings rows by the payroll-ledger employer pension account key. The
                // balance-sheet employer pension column is searched by
                // GetRowsByFKBS_EmployerPension.
                blnResult = clsDALCompanyStandardGLActions.SelectByFKPL_EmployerPension(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Get Rows by FKPL_NetEmployerNI
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the PayrollLedger for Net Employer NI</param>
        /// <param name="rdtCompanyStandardGL">rdtCompanyStandardGL: data table to be passed back</param>
        /// <returns>True on success else False on fail</returns>
        public bool GetRowsByFKPL_NetEmployerNI(Int32 vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Finds settings rows by the payroll-ledger employer NI account key. The
                // balance-sheet employer NI column is a different filter with its own method.
                blnResult = clsDALCompanyStandardGLActions.SelectByFKPL_NetEmployerNI(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Get Rows by FKPL_AEOAdminCharges
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the PayrollLedger for AEO Admin Charges</param>
        /// <param name="rdtCompanyStandardGL">rdtCompanyStandardGL: data table to be passed back</param>
        /// <returns>True on success else False on fail</returns>
        public bool GetRowsByFKPL_AEOAdminCharges(Int32 vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Finds settings rows by the payroll-ledger AEO admin charges account key. AEO
                // deductions are held on the balance-sheet side.
                blnResult = clsDALCompanyStandardGLActions.SelectByFKPL_AEOAdminCharges(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Get Rows by FKPL_SSPPaid
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the PayrollLedger for SSPPaid</param>
        /// <param name="rdtCompanyStandardGL">rdtCompanyStandardGL: data table to be passed back</param>
        /// <returns>True on success else False on fail</returns>
        public bool GetRowsByFKPL_SSPPaid(Int32 vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Finds settings rows by the payroll-ledger SSP paid account key. The SSP recovery
                // columns, BS and PL, each need their own call.
                blnResult = clsDALCompanyStandardGLActions.SelectByFKPL_SSPPaid(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Get Rows by FKPL_SMPPaid
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the PayrollLedger for SMPPaid</param>
        /// <param name="rdtCompanyStandardGL">rdtCompanyStandardGL: data table to be passed back</param>
        /// <returns>True on success else False on fail</returns>
        public bool GetRowsByFKPL_SMPPaid(Int32 vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Finds settings rows by the payroll-ledger SMP paid account key alone.
                blnResult = clsDALCompanyStandardGLActions.SelectByFKPL_SMPPaid(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Get Rows by FKPL_SAPPaid
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the PayrollLedger for SAPPaid</param>
        /// <param name="rdtCompanyStandardGL">rdtCompanyStandardGL: data table to be passed back</param>
        /// <returns>True on success else False on fail</returns>
        public bool GetRowsByFKPL_SAPPaid(Int32 vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Finds settings rows by the payroll-ledger SAP paid account key alone.
                blnResult = clsDALCompanyStandardGLActions.SelectByFKPL_SAPPaid(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Get Rows by FKPL_SPPPaid
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the PayrollLedger for SPPPaid</param>
        /// <param name="rdtCompanyStandardGL">rdtCompanyStandardGL: data table to be passed back</param>
        /// <returns>True on success else False on fail</returns>
        public bool GetRowsByFKPL_SPPPaid(Int32 vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Finds settings rows by the payroll-ledger SPP paid account key alone.
                blnResult = clsDALCompanyStandardGLActions.SelectByFKPL_SPPPaid(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Get Rows by FKPL_ASPPaid
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the PayrollLedger for ASPPaid</param>
        /// <param name="rdtCompanyStandardGL">rdtCompanyStandardGL: data table to be passed back</param>
        /// <returns>True on success else False on fail</returns>
        public bool GetRowsByFKPL_ASPPaid(Int32 vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Finds settings rows by the payroll-ledger ASP paid account key alone.
                blnResult = clsDALCompanyStandardGLActions.SelectByFKPL_ASPPaid(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Get Rows by FKPL_SSPRecovery
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the PayrollLedger for SSPRecovery</param>
        /// <param name="rdtCompanyStandardGL">rdtCompanyStandardGL: data table to be passed back</param>
        /// <returns>True on success else False on fail</returns>
        public bool GetRowsByFKPL_SSPRecovery(Int32 vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Finds settings rows by the payroll-ledger SSP recovery account key.
                // BS_SSPRecovery is a different column, matched by GetRowsByFKBS_SSPRecovery.
                blnResult = clsDALCompanyStandardGLActions.SelectByFKPL_SSPRecovery(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Get Rows by FKPL_SMPRecovery
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the PayrollLedger for SMPRecovery</param>
        /// <param name="rdtCompanyStandardGL">rdtCompanyStandardGL: data table to be passed back</param>
        /// <returns>True on success else False on fail</returns>
        public bool GetRowsByFKPL_SMPRecovery(Int32 vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Finds settings rows by the payroll-ledger SMP recovery account key.
                // BS_SMPRecovery is matched by its own BS lookup.
                blnResult = clsDALCompanyStandardGLActions.SelectByFKPL_SMPRecovery(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Get Rows by FKPL_SMPCompensation
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the PayrollLedger for SMPCompensation</param>
        /// <param name="rdtCompanyStandardGL">rdtCompanyStandardGL: data table to be passed back</param>
        /// <returns>True on success else False on fail</returns>
        public bool GetRowsByFKPL_SMPCompensation(Int32 vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Finds settings rows by the payroll-ledger SMP compensation account key alone.
                blnResult = clsDALCompanyStandardGLActions.SelectByFKPL_SMPCompensation(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Get Rows by FKPL_SAPRecovery
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the PayrollLedger for SAPRecovery</param>
        /// <param name="rdtCompanyStandardGL">rdtCompanyStandardGL: data table to be passed back</param>
        /// <returns>True on success else False on fail</returns>
        public bool GetRowsByFKPL_SAPRecovery(Int32 vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Finds settings rows by the payroll-ledger SAP recovery account key. The
                // balance-sheet SAP recovery column is a separate filter.
                blnResult = clsDALCompanyStandardGLActions.SelectByFKPL_SAPRecovery(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Get Rows by FKPL_SAPCompensation
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the PayrollLedger for SAPCompensation</param>
        /// <param name="rdtCompanyStandardGL">rdtCompanyStandardGL: data table to be passed back</param>
        /// <returns>True on success else False on fail</returns>
        public bool GetRowsByFKPL_SAPCompensation(Int32 vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Finds settings rows by the payroll-ledger SAP compensation account key alone.
                blnResult = clsDALCompanyStandardGLActions.SelectByFKPL_SAPCompensation(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Get Rows by FKPL_SPPRecovery
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the PayrollLedger for SPPRecovery</param>
        /// <param name="rdtCompanyStandardGL">rdtCompanyStandardGL: data table to be passed back</param>
        /// <returns>True on success else False on fail</returns>
        public bool GetRowsByFKPL_SPPRecovery(Int32 vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Finds settings rows by the payroll-ledger SPP recovery account key. The
                // balance-sheet SPP recovery column is a separate filter.
                blnResult = clsDALCompanyStandardGLActions.SelectByFKPL_SPPRecovery(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Get Rows by FKPL_SPPCompensation
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the PayrollLedger for SPPCompensation</param>
        /// <param name="rdtCompanyStandardGL">rdtCompanyStandardGL: data table to be passed back</param>
        /// <returns>True on success else False on fail</returns>
        public bool GetRowsByFKPL_SPPCompensation(Int32 vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Finds settings rows by the payroll-ledger SPP compensation account key alone.
                blnResult = clsDALCompanyStandardGLActions.SelectByFKPL_SPPCompensation(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Get Rows by FKPL_ASPRecovery
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the PayrollLedger for ASPRecovery</param>
        /// <param name="rdtCompanyStandardGL">rdtCompanyStandardGL: data table to be passed back</param>
        /// <returns>True on success else False on fail</returns>
        public bool GetRowsByFKPL_ASPRecovery(Int32 vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Finds settings rows by the payroll-ledger ASP recovery account key. The
                // balance-sheet ASP recovery column is a separate filter.
                blnResult = clsDALCompanyStandardGLActions.SelectByFKPL_ASPRecovery(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Get Rows by FKPL_ASPCompensation
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the PayrollLedger for ASPCompensation</param>
        /// <param name="rdtCompanyStandardGL">rdtCompanyStandardGL: data table to be passed back</param>
        /// <returns>True on success else False on fail</returns>
        public bool GetRowsByFKPL_ASPCompensation(Int32 vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Finds settings rows by the payroll-ledger ASP compensation account key alone.
                blnResult = clsDALCompanyStandardGLActions.SelectByFKPL_ASPCompensation(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Get Rows by FKPLSalarayExchange
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the PayrollLedger for Salary Exchange</param>
        /// <param name="rdtCompanyStandardGL">rdtCompanyStandardGL: data table to be passed back</param>
        /// <returns>True on success else False on fail</returns>
        public bool GetRowsByFKPLSalarayExchange(Int32 vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Finds settings rows by the key that FKPLSalarayExchange names. The method name,
                // spelling included, has to match the data layer's SelectByFKPLSalarayExchange.
                blnResult = clsDALCompanyStandardGLActions.SelectByFKPLSalarayExchange(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }

        /// <summary>
        /// Get Rows by FKBS_ShPPRecovery
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the BalanceSheet for ShPPRecovery</param>
        /// <param name="rdtCompanyStandardGL">rdtCompanyStandardGL: data table to be passed back</param>
        /// <returns>True on success else False on fail</returns>
        public bool GetRowsByFKBS_ShPPRecovery(Int32 vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Finds settings rows by the balance-sheet ShPP recovery account key. ShPP also
                // has BS_ShPPCompensation and three payroll-ledger columns.
                blnResult = clsDALCompanyStandardGLActions.SelectByFKBS_ShPPRecovery(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Get Rows by FKBS_ShPPCompensation
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the BalanceSheet for ShPPCompensation</param>
        /// <param name="rdtCompanyStandardGL">rdtCompanyStandardGL: data table to be passed back</param>
        /// <returns>True on success else False on fail</returns>
        public bool GetRowsByFKBS_ShPPCompensation(Int32 vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Finds settings rows by the balance-sheet ShPP compensation account key alone.
                blnResult = clsDALCompanyStandardGLActions.SelectByFKBS_ShPPCompensation(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Get Rows by FKPL_ShPPRecovery
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the PayrollLedger for ShPPRecovery</param>
        /// <param name="rdtCompanyStandardGL">rdtCompanyStandardGL: data table to be passed back</param>
        /// <returns>True on success else False on fail</returns>
        public bool GetRowsByFKPL_ShPPRecovery(Int32 vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Finds settings rows by the payroll-ledger ShPP recovery account key.
                // BS_ShPPRecovery is matched by GetRowsByFKBS_ShPPRecovery.
                blnResult = clsDALCompanyStandardGLActions.SelectByFKPL_ShPPRecovery(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Get Rows by FKPL_ShPPCompensation
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the PayrollLedger for ShPPCompensation</param>
        /// <param name="rdtCompanyStandardGL">rdtCompanyStandardGL: data table to be passed back</param>
        /// <returns>True on success else False on fail</returns>
        public bool GetRowsByFKPL_ShPPCompensation(Int32 vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Finds settings rows by the payroll-ledger ShPP compensation account key alone.
                blnResult = clsDALCompanyStandardGLActions.SelectByFKPL_ShPPCompensation(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Get Rows by FKPL_ShPPPaid
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the PayrollLedger for ShPPPaid</param>
        /// <param name="rdtCompanyStandardGL">rdtCompanyStandardGL: data table to be passed back</param>
        /// <returns>True on success else False on fail</returns>
        public bool GetRowsByFKPL_ShPPPaid(Int32 vintFK, ref dstCompanyStandardGL.tblCompanyStandardGLDataTable rdtCompanyStandardGL)
        {
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Finds settings rows by the payroll-ledger ShPP paid account key alone, with no
                // company key in the call.
                blnResult = clsDALCompanyStandardGLActions.SelectByFKPL_ShPPPaid(vintFK, ref rdtCompanyStandardGL);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            // Both catch blocks rethrow, so a returned value is always the data layer's own
            // answer.
            return blnResult;
        }

        /// <summary>
        /// Function to Delete A Rows by FKCompany
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the Company</param>
        /// <returns>True on success else False on fail</returns>
        public bool DeleteRowsByFKCompany(Int32 vintFK)
        {
            //valid true
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Removes a company's standard GL settings with no validation. There is no
                // overload taking a connection and transaction, so this delete cannot join a
                // caller's transaction through this class.
                blnResult = clsDALCompanyStandardGLActions.DeleteByFKCompany(vintFK);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            // Any database error comes back as the rethrown exception. A plain false is only the
            // data layer's answer.
            return blnResult;
        }
        /// <summary>
        /// Function to Delete A Rows by FKBS_TaxPaid
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the BalanceSheet for taxpaid</param>
        /// <returns>True on success else False on fail</returns>
        public bool DeleteRowsByFKBS_TaxPaid(Int32 vintFK)
        {
            //valid true
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Only vintFK is passed, so the rows removed are decided by the balance-sheet
                // tax-paid key with no company given. There is no transaction overload for this
                // delete.
                blnResult = clsDALCompanyStandardGLActions.DeleteByFKBS_TaxPaid(vintFK);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Function to Delete A Rows by FKBS_NetEmployeeNI
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the BalanceSheet for netEmployeeNI</param>
        /// <returns>True on success else False on fail</returns>
        public bool DeleteRowsByFKBS_NetEmployeeNI(Int32 vintFK)
        {
            //valid true
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Only the balance-sheet employee NI key is passed, with no company key. The
                // delete runs outside any caller transaction, since no overload takes rcnn or
                // rtrn.
                blnResult = clsDALCompanyStandardGLActions.DeleteByFKBS_NetEmployeeNI(vintFK);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Function to Delete A Rows by FKBS_NetEmployerNI
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the BalanceSheet for netEmployerNI</param>
        /// <returns>True on success else False on fail</returns>
        public bool DeleteRowsByFKBS_NetEmployerNI(Int32 vintFK)
        {
            //valid true
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Only the balance-sheet employer NI key is passed. The payroll-ledger employer NI
                // column has its own delete, DeleteRowsByFKPL_NetEmployerNI.
                blnResult = clsDALCompanyStandardGLActions.DeleteByFKBS_NetEmployerNI(vintFK);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Function to Delete A Rows by FKBS_EmployeePension
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the BalanceSheet for Employee Pension</param>
        /// <returns>True on success else False on fail</returns>
        public bool DeleteRowsByFKBS_EmployeePension(Int32 vintFK)
        {
            //valid true
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Only the balance-sheet employee pension key is passed, with no company key and
                // no transaction overload.
                blnResult = clsDALCompanyStandardGLActions.DeleteByFKBS_EmployeePension(vintFK);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Function to Delete A Rows by FKBS_EmployerPension
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the BalanceSheet for Employer Pension</param>
        /// <returns>True on success else False on fail</returns>
        public bool DeleteRowsByFKBS_EmployerPension(Int32 vintFK)
        {
            //valid true
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Only the balance-sheet employer pension key is passed. The payroll-ledger
                // employer pension column is deleted through DeleteRowsByFKPL_EmployerPension.
                blnResult = clsDALCompanyStandardGLActions.DeleteByFKBS_EmployerPension(vintFK);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Function to Delete A Rows by FKBS_StudentLoan
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the BalanceSheet for Student Loan</param>
        /// <returns>True on success else False on fail</returns>
        public bool DeleteRowsByFKBS_StudentLoan(Int32 vintFK)
        {
            //valid true
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Only the balance-sheet student loan key is passed, with no company key and no
                // validation.
                blnResult = clsDALCompanyStandardGLActions.DeleteByFKBS_StudentLoan(vintFK);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Function to Delete A Rows by FKBS_NetPay
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the BalanceSheet for NetPay</param>
        /// <returns>True on success else False on fail</returns>
        public bool DeleteRowsByFKBS_NetPay(Int32 vintFK)
        {
            //valid true
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Only the balance-sheet net pay key is passed, with no company key and no
                // transaction overload.
                blnResult = clsDALCompanyStandardGLActions.DeleteByFKBS_NetPay(vintFK);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Function to Delete A Rows by FKBS_SSPRecovery
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the BalanceSheet for SSPRecovery</param>
        /// <returns>True on success else False on fail</returns>
        public bool DeleteRowsByFKBS_SSPRecovery(Int32 vintFK)
        {
            //valid true
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Only the balance-sheet SSP recovery key is passed. The payroll-ledger SSP
                // columns each have their own delete.
                blnResult = clsDALCompanyStandardGLActions.DeleteByFKBS_SSPRecovery(vintFK);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Function to Delete A Rows by FKBS_SMPRecovery
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the BalanceSheet for SMPRecovery</param>
        /// <returns>True on success else False on fail</returns>
        public bool DeleteRowsByFKBS_SMPRecovery(Int32 vintFK)
        {
            //valid true
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Only the balance-sheet SMP recovery key is passed, with no company key in the
                // call.
                blnResult = clsDALCompanyStandardGLActions.DeleteByFKBS_SMPRecovery(vintFK);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Function to Delete A Rows by FKBS_SMPCompensation
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the BalanceSheet for SMPCompensation</param>
        /// <returns>True on success else False on fail</returns>
        public bool DeleteRowsByFKBS_SMPCompensation(Int32 vintFK)
        {
            //valid true
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Only the balance-sheet SMP compensation key is passed, with no company key in
                // the call.
                blnResult = clsDALCompanyStandardGLActions.DeleteByFKBS_SMPCompensation(vintFK);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Function to Delete A Rows by FKBS_SAPRecovery
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the BalanceSheet for SAPRecovery</param>
        /// <returns>True on success else False on fail</returns>
        public bool DeleteRowsByFKBS_SAPRecovery(Int32 vintFK)
        {
            //valid true
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Only the balance-sheet SAP recovery key is passed, with no company key in the
                // call.
                blnResult = clsDALCompanyStandardGLActions.DeleteByFKBS_SAPRecovery(vintFK);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Function to Delete A Rows by FKBS_SAPCompensation
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the BalanceSheet for SAPCompensation</param>
        /// <returns>True on success else False on fail</returns>
        public bool DeleteRowsByFKBS_SAPCompensation(Int32 vintFK)
        {
            //valid true
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Only the balance-sheet SAP compensation key is passed, with no company key in
                // the call.
                blnResult = clsDALCompanyStandardGLActions.DeleteByFKBS_SAPCompensation(vintFK);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Function to Delete A Rows by FKBS_SPPRecovery
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the BalanceSheet for SPPRecovery</param>
        /// <returns>True on success else False on fail</returns>
        public bool DeleteRowsByFKBS_SPPRecovery(Int32 vintFK)
        {
            //valid true
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Only the balance-sheet SPP recovery key is passed, with no company key in the
                // call.
                blnResult = clsDALCompanyStandardGLActions.DeleteByFKBS_SPPRecovery(vintFK);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Function to Delete A Rows by FKBS_SPPCompensation
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the BalanceSheet for SPPCompensation</param>
        /// <returns>True on success else False on fail</returns>
        public bool DeleteRowsByFKBS_SPPCompensation(Int32 vintFK)
        {
            //valid true
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Only the balance-sheet SPP compensation key is passed, with no company key in
                // the call.
                blnResult = clsDALCompanyStandardGLActions.DeleteByFKBS_SPPCompensation(vintFK);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Function to Delete A Rows by FKBS_ASPRecovery
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the BalanceSheet for ASPRecovery</param>
        /// <returns>True on success else False on fail</returns>
        public bool DeleteRowsByFKBS_ASPRecovery(Int32 vintFK)
        {
            //valid true
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Only the balance-sheet ASP recovery key is passed, with no company key in the
                // call.
                blnResult = clsDALCompanyStandardGLActions.DeleteByFKBS_ASPRecovery(vintFK);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Function to Delete A Rows by FKBS_ASPCompensation
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the BalanceSheet for ASPCompensation</param>
        /// <returns>True on success else False on fail</returns>
        public bool DeleteRowsByFKBS_ASPCompensation(Int32 vintFK)
        {
            //valid true
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Only the balance-sheet ASP compensation key is passed, with no company key in
                // the call.
                blnResult = clsDALCompanyStandardGLActions.DeleteByFKBS_ASPCompensation(vintFK);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Function to Delete A Rows by FKBS_AEODeductions
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the BalanceSheet for AEO Deductions</param>
        /// <returns>True on success else False on fail</returns>
        public bool DeleteRowsByFKBS_AEODeductions(Int32 vintFK)
        {
            //valid true
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Only the balance-sheet AEO deductions key is passed. AEO admin charges sit on
                // the payroll-ledger side with their own delete.
                blnResult = clsDALCompanyStandardGLActions.DeleteByFKBS_AEODeductions(vintFK);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Function to Delete A Rows by FKBS_LoanDeductions
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the BalanceSheet for Loan Deductions</param>
        /// <returns>True on success else False on fail</returns>
        public bool DeleteRowsByFKBS_LoanDeductions(Int32 vintFK)
        {
            //valid true
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Only the balance-sheet loan deductions key is passed, with no company key and no
                // transaction overload.
                blnResult = clsDALCompanyStandardGLActions.DeleteByFKBS_LoanDeductions(vintFK);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Function to Delete A Rows by FKPL_BasicPay
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the PayrollLedger for Basic Pay</param>
        /// <returns>True on success else False on fail</returns>
        public bool DeleteRowsByFKPL_BasicPay(Int32 vintFK)
        {
            //valid true
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Only the payroll-ledger basic pay key is passed. Total gross pay has its own
                // delete.
                blnResult = clsDALCompanyStandardGLActions.DeleteByFKPL_BasicPay(vintFK);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Function to Delete A Rows by FKPL_TotalGrossPay
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the PayrollLedger for Gross Pay</param>
        /// <returns>True on success else False on fail</returns>
        public bool DeleteRowsByFKPL_TotalGrossPay(Int32 vintFK)
        {
            //valid true
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Only the payroll-ledger total gross pay key is passed, with no company key in
                // the call.
                blnResult = clsDALCompanyStandardGLActions.DeleteByFKPL_TotalGrossPay(vintFK);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Function to Delete A Rows by FKPL_EmployerPension
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the PayrollLedger for Employer Pension</param>
        /// <returns>True on success else False on fail</returns>
        public bool DeleteRowsByFKPL_EmployerPension(Int32 vintFK)
        {
            //valid true
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Only the payroll-ledger employer pension key is passed. The balance-sheet
                // employer pension column is deleted separately.
                blnResult = clsDALCompanyStandardGLActions.DeleteByFKPL_EmployerPension(vintFK);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Function to Delete A Rows by FKPL_NetEmployerNI
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the PayrollLedger for Net Employer NI</param>
        /// <returns>True on success else False on fail</returns>
        public bool DeleteRowsByFKPL_NetEmployerNI(Int32 vintFK)
        {
            //valid true
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Only the payroll-ledger employer NI key is passed. The balance-sheet employer NI
                // column is deleted separately.
                blnResult = clsDALCompanyStandardGLActions.DeleteByFKPL_NetEmployerNI(vintFK);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Function to Delete A Rows by FKPL_AEOAdminCharges
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the PayrollLedger for AEO Admin Charges</param>
        /// <returns>True on success else False on fail</returns>
        public bool DeleteRowsByFKPL_AEOAdminCharges(Int32 vintFK)
        {
            //valid true
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Only the payroll-ledger AEO admin charges key is passed, with no company key in
                // the call.
                blnResult = clsDALCompanyStandardGLActions.DeleteByFKPL_AEOAdminCharges(vintFK);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Function to Delete A Rows by FKPL_SSPPaid
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the PayrollLedger for SSPPaid</param>
        /// <returns>True on success else False on fail</returns>
        public bool DeleteRowsByFKPL_SSPPaid(Int32 vintFK)
        {
            //valid true
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Only the payroll-ledger SSP paid key is passed, with no company key in the call.
                blnResult = clsDALCompanyStandardGLActions.DeleteByFKPL_SSPPaid(vintFK);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Function to Delete A Rows by FKPL_SMPPaid
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the PayrollLedger for SMPPaid</param>
        /// <returns>True on success else False on fail</returns>
        public bool DeleteRowsByFKPL_SMPPaid(Int32 vintFK)
        {
            //valid true
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Only the payroll-ledger SMP paid key is passed, with no company key in the call.
                blnResult = clsDALCompanyStandardGLActions.DeleteByFKPL_SMPPaid(vintFK);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Function to Delete A Rows by FKPL_SAPPaid
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the PayrollLedger for SAPPaid</param>
        /// <returns>True on success else False on fail</returns>
        public bool DeleteRowsByFKPL_SAPPaid(Int32 vintFK)
        {
            //valid true
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Only the payroll-ledger SAP paid key is passed, with no company key in the call.
                blnResult = clsDALCompanyStandardGLActions.DeleteByFKPL_SAPPaid(vintFK);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Function to Delete A Rows by FKPL_SPPPaid
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the PayrollLedger for SPPPaid</param>
        /// <returns>True on success else False on fail</returns>
        public bool DeleteRowsByFKPL_SPPPaid(Int32 vintFK)
        {
            //valid true
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Only the payroll-ledger SPP paid key is passed, with no company key in the call.
                blnResult = clsDALCompanyStandardGLActions.DeleteByFKPL_SPPPaid(vintFK);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Function to Delete A Rows by FKPL_ASPPaid
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the PayrollLedger for ASPPaid</param>
        /// <returns>True on success else False on fail</returns>
        public bool DeleteRowsByFKPL_ASPPaid(Int32 vintFK)
        {
            //valid true
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Only the payroll-ledger ASP paid key is passed, with no company key in the call.
                blnResult = clsDALCompanyStandardGLActions.DeleteByFKPL_ASPPaid(vintFK);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Function to Delete A Rows by FKPL_SSPRecovery
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the PayrollLedger for SSPRecovery</param>
        /// <returns>True on success else False on fail</returns>
        public bool DeleteRowsByFKPL_SSPRecovery(Int32 vintFK)
        {
            //valid true
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Only the payroll-ledger SSP recovery key is passed. BS_SSPRecovery goes through
                // DeleteRowsByFKBS_SSPRecovery.
                blnResult = clsDALCompanyStandardGLActions.DeleteByFKPL_SSPRecovery(vintFK);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Function to Delete A Rows by FKPL_SMPRecovery
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the PayrollLedger for SMPRecovery</param>
        /// <returns>True on success else False on fail</returns>
        public bool DeleteRowsByFKPL_SMPRecovery(Int32 vintFK)
        {
            //valid true
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Only the payroll-ledger SMP recovery key is passed. BS_SMPRecovery goes through
                // its own BS delete.
                blnResult = clsDALCompanyStandardGLActions.DeleteByFKPL_SMPRecovery(vintFK);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Function to Delete A Rows by FKPL_SMPCompensation
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the PayrollLedger for SMPCompensation</param>
        /// <returns>True on success else False on fail</returns>
        public bool DeleteRowsByFKPL_SMPCompensation(Int32 vintFK)
        {
            //valid true
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Only the payroll-ledger SMP compensation key is passed, with no company key in
                // the call.
                blnResult = clsDALCompanyStandardGLActions.DeleteByFKPL_SMPCompensation(vintFK);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Function to Delete A Rows by FKPL_SAPRecovery
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the PayrollLedger for SAPRecovery</param>
        /// <returns>True on success else False on fail</returns>
        public bool DeleteRowsByFKPL_SAPRecovery(Int32 vintFK)
        {
            //valid true
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Only the payroll-ledger SAP recovery key is passed. The balance-sheet SAP
                // recovery column is deleted separately.
                blnResult = clsDALCompanyStandardGLActions.DeleteByFKPL_SAPRecovery(vintFK);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Function to Delete A Rows by FKPL_SAPCompensation
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the PayrollLedger for SAPCompensation</param>
        /// <returns>True on success else False on fail</returns>
        public bool DeleteRowsByFKPL_SAPCompensation(Int32 vintFK)
        {
            //valid true
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Only the payroll-ledger SAP compensation key is passed, with no company key in
                // the call.
                blnResult = clsDALCompanyStandardGLActions.DeleteByFKPL_SAPCompensation(vintFK);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Function to Delete A Rows by FKPL_SPPRecovery
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the PayrollLedger for SPPRecovery</param>
        /// <returns>True on success else False on fail</returns>
        public bool DeleteRowsByFKPL_SPPRecovery(Int32 vintFK)
        {
            //valid true
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Only the payroll-ledger SPP recovery key is passed. The balance-sheet SPP
                // recovery column is deleted separately.
                blnResult = clsDALCompanyStandardGLActions.DeleteByFKPL_SPPRecovery(vintFK);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Function to Delete A Rows by FKPL_SPPCompensation
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the PayrollLedger for SPPCompensation</param>
        /// <returns>True on success else False on fail</returns>
        public bool DeleteRowsByFKPL_SPPCompensation(Int32 vintFK)
        {
            //valid true
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Only the payroll-ledger SPP compensation key is passed, with no company key in
                // the call.
                blnResult = clsDALCompanyStandardGLActions.DeleteByFKPL_SPPCompensation(vintFK);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Function to Delete A Rows by FKPL_ASPRecovery
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the PayrollLedger for ASPRecovery</param>
        /// <returns>True on success else False on fail</returns>
        public bool DeleteRowsByFKPL_ASPRecovery(Int32 vintFK)
        {
            //valid true
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Only the payroll-ledger ASP recovery key is passed. The balance-sheet ASP
                // recovery column is deleted separately.
                blnResult = clsDALCompanyStandardGLActions.DeleteByFKPL_ASPRecovery(vintFK);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Function to Delete A Rows by FKPL_ASPCompensation
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the PayrollLedger for ASPCompensation</param>
        /// <returns>True on success else False on fail</returns>
        public bool DeleteRowsByFKPL_ASPCompensation(Int32 vintFK)
        {
            //valid true
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Only the payroll-ledger ASP compensation key is passed, with no company key in
                // the call.
                blnResult = clsDALCompanyStandardGLActions.DeleteByFKPL_ASPCompensation(vintFK);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Function to Delete A Rows by FKPLSalarayExchange
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the PayrollLedger for Salary Exchange</param>
        /// <returns>True on success else False on fail</returns>
        public bool DeleteRowsByFKPLSalarayExchange(Int32 vintFK)
        {
            //valid true
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Only vintFK is passed, matched by the key that FKPLSalarayExchange names. The
                // spelling has to match the data layer's DeleteByFKPLSalarayExchange.
                blnResult = clsDALCompanyStandardGLActions.DeleteByFKPLSalarayExchange(vintFK);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }


        /// <summary>
        /// Function to Delete A Rows by FKBS_ShPPRecovery
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the BalanceSheet for ShPPRecovery</param>
        /// <returns>True on success else False on fail</returns>
        public bool DeleteRowsByFKBS_ShPPRecovery(Int32 vintFK)
        {
            //valid true
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Only the balance-sheet ShPP recovery key is passed. The payroll-ledger ShPP
                // columns each have their own delete.
                blnResult = clsDALCompanyStandardGLActions.DeleteByFKBS_ShPPRecovery(vintFK);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Function to Delete A Rows by FKBS_ShPPCompensation
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the BalanceSheet for ShPPCompensation</param>
        /// <returns>True on success else False on fail</returns>
        public bool DeleteRowsByFKBS_ShPPCompensation(Int32 vintFK)
        {
            //valid true
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Only the balance-sheet ShPP compensation key is passed, with no company key in
                // the call.
                blnResult = clsDALCompanyStandardGLActions.DeleteByFKBS_ShPPCompensation(vintFK);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Function to Delete A Rows by FKPL_ShPPRecovery
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the PayrollLedger for ShPPRecovery</param>
        /// <returns>True on success else False on fail</returns>
        public bool DeleteRowsByFKPL_ShPPRecovery(Int32 vintFK)
        {
            //valid true
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Only the payroll-ledger ShPP recovery key is passed. BS_ShPPRecovery goes
                // through DeleteRowsByFKBS_ShPPRecovery.
                blnResult = clsDALCompanyStandardGLActions.DeleteByFKPL_ShPPRecovery(vintFK);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Function to Delete A Rows by FKPL_ShPPCompensation
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the PayrollLedger for ShPPCompensation</param>
        /// <returns>True on success else False on fail</returns>
        public bool DeleteRowsByFKPL_ShPPCompensation(Int32 vintFK)
        {
            //valid true
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Only the payroll-ledger ShPP compensation key is passed, with no company key in
                // the call.
                blnResult = clsDALCompanyStandardGLActions.DeleteByFKPL_ShPPCompensation(vintFK);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Function to Delete A Rows by FKPL_ShPPPaid
        /// </summary>
        /// <param name="vintFK">vintFK: the foreign key of the PayrollLedger for ShPPPaid</param>
        /// <returns>True on success else False on fail</returns>
        public bool DeleteRowsByFKPL_ShPPPaid(Int32 vintFK)
        {
            //valid true
            bool blnResult = true;
            //functions Accessible only thru BLL
            clsDALCompanyStandardGL clsDALCompanyStandardGLActions = new clsDALCompanyStandardGL();
            try
            {
                // Only the payroll-ledger ShPP paid key is passed, with no company key and no
                // transaction overload.
                blnResult = clsDALCompanyStandardGLActions.DeleteByFKPL_ShPPPaid(vintFK);
            }
            catch (SqlException SQLexc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw SQLexc;
            }
            catch (Exception exc)
            {
                //Invalid
                blnResult = false;
                //Throw error
                throw exc;
            }
            // Both catch blocks rethrow, so a returned value is always the data layer's own answer
            // for the delete.
            return blnResult;
        }
        #endregion
    }
}
