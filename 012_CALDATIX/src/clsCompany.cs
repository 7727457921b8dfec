namespace CALDATIX
{
    #region Using Directives

    using System;
    using System.Data;
    using System.Collections.Generic;
    using System.Data.SqlClient;

    using BELNETIX;
    #endregion

    /// <summary>
    /// This class represents OSCompany business logic layer calss
    /// </summary>
    public class clsCompany
    {
        #region Company Key Fields

        /// <summary>
        /// GetCompanyRowsForKeyFields
        /// Calls DAL	  to select data from the database
        /// </summary>
        /// <param name="rdtCompany">All the records are returned in this 
        /// datatable. Note that the rdtCompany datatype is vwCompanyKeyFields
        /// which contains a sub set of the fields in the datatable object</param>
        /// <param name="enmOrder">The Enum Order by clause</param>
        /// <returns>True if Successful</returns>
        /// <exception cref="SqlException"> SqlException is thrown if
        /// any SQL errors occur. This error must be caught</exception>
        /// <exception cref="Exception"> Exception is thrown if any 
        /// non-SQL errors occur. This error must be caught</exception>
		public bool GetCompanyRowsForKeyFields(
            ref BELNETIX.dstCompanyKeyFields.vwCompanyKeyFieldsDataTable rdtCompany,
            BELNETIX.clsEnum.enmCompanyKeyFieldsOrder enmOrder)
		{
			bool blnSuccess = true;
			BELNETIX.clsDALCompany clsDALCompany = new BELNETIX.clsDALCompany();
			
			try
			{
                // The DAL fills rdtCompany in place and its bool is returned as is; errors are
                // rethrown for the caller to handle.
                blnSuccess = clsDALCompany.SelectRowsForKeyFields(
                    ref rdtCompany, enmOrder);
			}                                    
			catch (SqlException)
			{
				blnSuccess = false;                    
				throw;
			}
			catch (Exception)
			{
				blnSuccess = false;                    
				throw;
			}

			return blnSuccess;
		}
        #endregion
        #region special

        /// <summary>
        /// GetCompanyTaxReference
        /// This method creates a Company tax reference in format
        /// 0000/0000
        /// </summary>
        /// <param name="vlngPKCompany">int</param>
        /// <param name="strReference">string</param>
        /// <returns>string</returns>
        /// <exception cref="SqlException"> SqlException is thrown if
        /// any SQL errors occur. This error must be caught</exception>
        /// <exception cref="Exception"> Exception is thrown if any 
        /// non-SQL errors occur. This error must be caught</exception>
        public bool GetCompanyTaxReference(int vlngPKCompany,
           ref string strReference)
        {
            bool blnSuccess = true;

            clsCompany clsCompany = new clsCompany();

            dstCompany.tblCompanyDataTable dtblCompany =
                new dstCompany.tblCompanyDataTable();
            dstCompany.tblCompanyRow drowCompany;

            clsTaxDistrict clsTaxDistrict = new clsTaxDistrict();

            dstTaxDistrict.tblTaxDistrictDataTable dtblTaxDistrict =
                new dstTaxDistrict.tblTaxDistrictDataTable();


            try
            {
                // The tax reference needs both the company row and its tax district row; if either
                // read returns false, strReference is left unchanged and false is returned.
                if (clsCompany.GetCompanyRow(vlngPKCompany, ref dtblCompany))
                {
                    // Only the first row is used; GetCompanyRow selects by PK, so at most one row
                    // is expected.
                    drowCompany =
                        (dstCompany.tblCompanyRow)dtblCompany.Rows[0];

                    if (clsTaxDistrict.GetTaxDistrictRow(
                        drowCompany.lngFKTaxDistrict, ref dtblTaxDistrict))
                    {
                        dstTaxDistrict.tblTaxDistrictRow drowTaxDistrict =
                            (dstTaxDistrict.tblTaxDistrictRow)dtblTaxDistrict.Rows[0];

                        // The reference is the district code, a slash and the company's own
                        // reference, e.g. district "123" and strTaxRef "AB456" give "123/AB456".
                        // No padding or length check is applied.
                        strReference =
                            drowTaxDistrict.strTaxDistrict + "/" + drowCompany.strTaxRef;
                    }
                    else
                    {
                        blnSuccess = false;
                    }
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException)
            {
                blnSuccess = false;
                throw;
            }
            catch (Exception)
            {
                blnSuccess = false;
                throw;
            }

            return blnSuccess;
        }



        /// <summary>
        /// GetCompanyRowsForKeyFieldsBySection
        /// Gets the data for company for display in key fields
        /// Comanies are grouped into sections and this method
        /// shows all companies in a paticular section
        /// Calls DAL	  to select data from the database
        /// </summary>
        /// <param name="rdtCompany">All the records are returned in this 
        /// datatable. Note that the rdtCompany datatype is vwCompanyKeyFields
        /// which contains a sub set of the fields in the datatable object</param>
        /// <param name="enmOrder">The Enum Order by clause</param>
        /// <param name="vintFKSection">The foreign key section identifier</param>
        /// <returns>True if Successful</returns>
        /// <exception cref="SqlException"> SqlException is thrown if
        /// any SQL errors occur. This error must be caught</exception>
        /// <exception cref="Exception"> Exception is thrown if any 
        /// non-SQL errors occur. This error must be caught</exception>
        public bool GetCompanyRowsForKeyFieldsBySection(
            ref BELNETIX.dstCompanyKeyFields.vwCompanyKeyFieldsDataTable rdtCompany,
            BELNETIX.clsEnum.enmCompanyKeyFieldsOrder enmOrder,
            int vintFKSection)
        {
            bool blnSuccess = true;
            BELNETIX.clsDALCompany clsDALCompany = new BELNETIX.clsDALCompany();

            try
            {
                // Only companies whose section FK equals vintFKSection are returned, in the order
                // given by enmOrder.
                blnSuccess = clsDALCompany.SelectRowsForKeyFieldsBySection(
                    ref rdtCompany, enmOrder, vintFKSection);
            }
            catch (SqlException)
            {
                blnSuccess = false;
                throw;
            }
            catch (Exception)
            {
                blnSuccess = false;
                throw;
            }

            return blnSuccess;
        }

        /// <summary>
        /// CreateCompanyNoneRows
        /// When a new Company is created by the user,
        /// some additional "None" rows are created in the database
        /// rather like the default Company "None" row
        /// The rows are the following.
        ///
        /// None AEGroup
        /// 
        /// None PaymentSource
        /// FK from Payslip
        /// 
        /// None Department
        ///  
        /// None Division
        ///  
        /// None Location
        ///  
        /// None GeneralLedger
        ///  
        /// </summary>
        /// <param name="vintPKCompany">The Foreign Key</param>
        /// <param name="rlsBLLMessage">Collection of error messages
        /// to be displayed on the screen by the ware</param>
        /// <param name="rcnn">The transaction database connection</param>
        /// <param name="rtrnCompany">Transaction for this table</param>
        /// <exception cref="SqlException"> SqlException is thrown if
        /// any SQL errors occur. This error must be caught</exception>
        /// <exception cref="Exception"> Exception is thrown if any 
        /// non-SQL errors occur. This error must be caught</exception>
        public bool CreateCompanyNoneRows(
            int vintPKCompany,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrnCompany)
        {
            #region Declarations
            // Each InsertNoneRow result is combined into blnSuccess, so a failure in any step
            // makes the method return false.
            bool blnSuccess = true;

            // intPKRow is shared by all six inserts and ends up holding only the PK of the last
            // "None" row inserted.
            int intPKRow = 0;           

            clsAEGroup clsAEGroup = new clsAEGroup();
            dstAEGroup.tblAEGroupDataTable dtblAEGroup =
                    new dstAEGroup.tblAEGroupDataTable();

            clsPaymentSource clsPaymentSource = new clsPaymentSource();
            dstPaymentSource.tblPaymentSourceDataTable dtblPaymentSource =
                    new dstPaymentSource.tblPaymentSourceDataTable();

            clsDepartment clsDepartment = new clsDepartment();
            dstDepartment.tblDepartmentDataTable dtblDepartment =
                    new dstDepartment.tblDepartmentDataTable();

            clsDivision clsDivision = new clsDivision();
            dstDivision.tblDivisionDataTable dtblDivision =
                    new dstDivision.tblDivisionDataTable();

            clsLocation clsLocation = new clsLocation();
            dstLocation.tblLocationDataTable dtblLocation =
                    new dstLocation.tblLocationDataTable();

            clsGeneralLedger clsGeneralLedger = new clsGeneralLedger();
            dstGeneralLedger.tblGeneralLedgerDataTable dtblGeneralLedger =
                    new dstGeneralLedger.tblGeneralLedgerDataTable();

            #endregion
            // All six inserts run on the caller's connection and transaction. Nothing here commits
            // or rolls back, so the caller decides whether the set is kept.
            try
            {
                #region AE Group
                // The "None" rows are inserted in this order for every new company; vintPKCompany
                // must already exist within the same transaction.
                blnSuccess = clsAEGroup.InsertNoneRow(
                    vintPKCompany, ref intPKRow,
                    ref rlsBLLMessage, ref rcnn, ref rtrnCompany);
                #endregion
                #region Payment Source

                blnSuccess &= clsPaymentSource.InsertNoneRow(
                    vintPKCompany, ref intPKRow,
                    ref rlsBLLMessage, ref rcnn, ref rtrnCompany);
                #endregion
                #region Department

                blnSuccess &= clsDepartment.InsertNoneRow(
                    vintPKCompany, ref intPKRow,
                    ref rlsBLLMessage, ref rcnn, ref rtrnCompany);
                #endregion
                #region Division

                blnSuccess &= clsDivision.InsertNoneRow(
                    vintPKCompany, ref intPKRow,
                    ref rlsBLLMessage, ref rcnn, ref rtrnCompany);
                #endregion
                #region Location

                blnSuccess &= clsLocation.InsertNoneRow(
                    vintPKCompany, ref intPKRow,
                    ref rlsBLLMessage, ref rcnn, ref rtrnCompany);
                #endregion
                #region General Ledger

                blnSuccess &= clsGeneralLedger.InsertNoneRow(
                        vintPKCompany, ref intPKRow,
                        ref rlsBLLMessage, ref rcnn, ref rtrnCompany);
                #endregion
            }
            catch (SqlException)
            {
                blnSuccess = false;
                throw;
            }
            catch (Exception)
            {
                blnSuccess = false;
                throw;
            }
            finally
            {

            }

            return blnSuccess;
        }

        /// <summary>
        /// CreateCompanyCalendarRows
        /// When a new Company is created by the user,
        /// some additional  rows are created in the database
        /// This method creates weeks and periods
        /// after a new company is created
        /// 1. One row of week data is created for each payroll
        /// the calendar type period, week, two weeks, four weeks or month
        /// see dtmFirstWeeklyPayslipDate
        /// These are the Period Week Rows which are associate the
        /// Tax Week which acts as a link to the company
        /// </summary>
        /// <param name="vintPKCompany"></param>
        /// <param name="rlsBLLMessage">Collection of error messages
        /// to be displayed on the screen by the ware</param>
        /// <param name="rcnn">The transaction database connection</param>
        /// <param name="rtrnCompany">Transaction for this table</param>
        /// <exception cref="SqlException"> SqlException is thrown if
        /// any SQL errors occur. This error must be caught</exception>
        /// <exception cref="Exception"> Exception is thrown if any 
        /// non-SQL errors occur. This error must be caught</exception>
        public bool CreateCompanyCalendarRows(
             int vintPKCompany,
             ref List<clsBLLMessage> rlsBLLMessage,
             ref SqlConnection rcnn,
             ref SqlTransaction rtrnCompany)
        {
            #region Declarations
            // From the weekly generation on, each step's result is combined into blnSuccess, so
            // a failure in any of those steps makes the method return false.
            bool blnSuccess = true;
            string strTaxYear = ""; // string to store the current tax year
            int intPKTaxYear = 0;  // int to store the primary key values
            int intPKRow = 0;
            // the PK of the last row saved is passed back out

            clsPeriodWeek clsPeriodWeek = new clsPeriodWeek();
            dstPeriodWeek.tblPeriodWeekDataTable dtblPeriodWeek =
                    new dstPeriodWeek.tblPeriodWeekDataTable();           

            clsPeriodMonth clsPeriodMonth = new clsPeriodMonth();
            dstPeriodMonth.tblPeriodMonthDataTable dtblPeriodMonth =
                    new dstPeriodMonth.tblPeriodMonthDataTable();

            clsLUTaxYear clsLUTaxYear = new clsLUTaxYear();
            dstLUTaxYear.tblLUTaxYearDataTable dtblLUTaxYear =
                    new dstLUTaxYear.tblLUTaxYearDataTable();

            clsDefaultCompany clsDefaultCompany = new clsDefaultCompany();
            dstDefaultCompany.tblDefaultCompanyDataTable dtblDefaultCompany =
                    new dstDefaultCompany.tblDefaultCompanyDataTable();
            dstDefaultCompany.tblDefaultCompanyRow drowDefaultCompany;
            //------------------------------------------------
            clsCompanyWeek clsCompanyWeek = new clsCompanyWeek();
            dstCompanyWeek.tblCompanyWeekDataTable dtblCompanyWeek =
                    new dstCompanyWeek.tblCompanyWeekDataTable();

            clsCompanyTwoWeek clsCompanyTwoWeek = new clsCompanyTwoWeek();
            dstCompanyTwoWeek.tblCompanyTwoWeekDataTable dtblCompanyTwoWeek =
                    new dstCompanyTwoWeek.tblCompanyTwoWeekDataTable();

            clsCompanyFourWeek clsCompanyFourWeek = new clsCompanyFourWeek();
            dstCompanyFourWeek.tblCompanyFourWeekDataTable dtblCompanyFourWeek =
                    new dstCompanyFourWeek.tblCompanyFourWeekDataTable();

            clsCompanyMonth clsCompanyMonth = new clsCompanyMonth();
            #endregion
            try
            {
                #region Current Tax Year
                // Get the current tax year and the tax year PK
                strTaxYear = DraleRix.Payroll.clsConstTaxYear.strTaxYear;

                // intPKTaxYear stays 0 if the name is not found; it is passed on to the monthly
                // step below unchecked.
                blnSuccess = clsLUTaxYear.GetPKFromTaxYearName(
                    ref dtblLUTaxYear, strTaxYear, ref intPKTaxYear);
                #endregion
                #region Weekly Calendar data
                // From the company's defaults, get the first pay date
                // and generate 52 weeks worth of data for the company
                // the 53 week if used must be added later by the user
                blnSuccess = clsDefaultCompany.GetDefaultCompanyRows(
                    ref dtblDefaultCompany);
                // Defaults are read only when the default company table loads; if it does not, no
                // calendar rows are generated or saved and the method returns the false result.
                if (blnSuccess == true)
                {
                    // Only the first default company row is used, so at least one must exist, or
                    // Rows[0] throws before any calendar row is saved.
                    drowDefaultCompany =
                        (dstDefaultCompany.tblDefaultCompanyRow)dtblDefaultCompany.Rows[0];

                    DateTime dtmFirstDay = drowDefaultCompany.dtmFirstWeeklyPayslipDate;
                    DateTime dtmLastDay = drowDefaultCompany.dtmFirstWeeklyPayPeriodEndDate;

                    // generate 52 rows
                    blnSuccess &= clsCompanyWeek.GenerateTaxWeeks(
                        dtmFirstDay, dtmLastDay, ref dtblCompanyWeek,
                        vintPKCompany);

                    // save the rows
                    foreach (dstCompanyWeek.tblCompanyWeekRow drow in dtblCompanyWeek.Rows)
                    {
                        // One failed row does not stop the rest being saved, but it makes the
                        // method return false. intPKRow ends up holding the PK of the last
                        // row saved.
                        blnSuccess &= clsCompanyWeek.SaveRow(
                        drow, ref intPKRow, ref rlsBLLMessage,
                        ref rcnn, ref rtrnCompany);
                    }
                    #endregion
                    #region Two Weekly Calendar data

                    // The two-weekly, four-weekly and monthly steps reuse dtmFirstDay and
                    // dtmLastDay, so each pair must be reassigned before its own generator is
                    // called.
                    dtmFirstDay = drowDefaultCompany.dtmFirstTwoWeeklyPayslipDate;
                    dtmLastDay = drowDefaultCompany.dtmFirstTwoWeeklyPayPeriodEndDate;


                    // generate 26 rows
                    blnSuccess &= clsCompanyTwoWeek.GenerateTaxTwoWeeks(
                        dtmFirstDay, dtmLastDay, ref dtblCompanyTwoWeek,
                        vintPKCompany);

                    // save the rows
                    foreach (dstCompanyTwoWeek.tblCompanyTwoWeekRow drow in dtblCompanyTwoWeek.Rows)
                    {
                        blnSuccess &= clsCompanyTwoWeek.SaveRow(
                        drow, ref intPKRow, ref rlsBLLMessage,
                        ref rcnn, ref rtrnCompany);
                    }
                    #endregion
                    #region 4 Weekly Calendar data

                    dtmFirstDay = drowDefaultCompany.dtmFirstFourWeeklyPayslipDate;
                    dtmLastDay = drowDefaultCompany.dtmFirstFourWeeklyPayPeriodEndDate;

                    // generate 13 rows
                    blnSuccess &= clsCompanyFourWeek.GenerateTaxFourWeeks(
                        dtmFirstDay, dtmLastDay, ref dtblCompanyFourWeek,
                        vintPKCompany);

                    // save the rows
                    foreach (dstCompanyFourWeek.tblCompanyFourWeekRow drow in dtblCompanyFourWeek.Rows)
                    {
                        blnSuccess &= clsCompanyFourWeek.SaveRow(
                        drow, ref intPKRow, ref rlsBLLMessage,
                        ref rcnn, ref rtrnCompany);
                    }
                    #endregion
                    #region Monthly Calendar data

                    dtmFirstDay = drowDefaultCompany.dtmFirstMonthlyPayslipDate;
                    dtmLastDay = drowDefaultCompany.dtmFirstMonthlyPayPeriodEndDate;

                    // Create a row in the tax calendar for each period in the period calendar

                    blnSuccess &= clsCompanyMonth.CreateDefaultTaxMonthsFromPeriodMonths(
                        intPKTaxYear, vintPKCompany,
                        ref rlsBLLMessage, ref rcnn, ref rtrnCompany);
                    #endregion
                }
            }
            catch (SqlException)
            {
                // The shared transaction is rolled back here before the rethrow, so any earlier
                // work the caller did in rtrnCompany is lost too. The caller must not commit or
                // roll back again after this throws.
                rtrnCompany.Rollback();
                blnSuccess = false;
                throw;
            }
            catch (Exception)
            {
                rtrnCompany.Rollback();
                blnSuccess = false;
                throw;
            }
            finally
            {

            }

            return blnSuccess;
        }


        /// <summary>
        /// SetCompanyForeignKeys
        /// 
        /// When a new Company is created by the user,
        /// The foreign keys must be generated by default
        /// for this company using the defaults
        /// The defaults should be set by the user
        /// 
        /// This method sets defaults for this company.
        /// It also creates the rows for the default company to link to for this company
        /// It also creates the rows for the default company to link to for remittance advice for this company
        /// 
        /// The foreign keys to be created by default are the following.
        /// 
        /// FK to Default Company
        /// FK to LUPaymentMethod
        /// FK to LUPaymentFrequency
        /// FK to Contact
        /// FK to Document (not used) 
        /// FK to Report (not used)
        /// 
        /// </summary>
        /// <param name="rdrCompany">The Company data row</param>
        /// <returns>True if Successful</returns>
        /// <exception cref="SqlException"> SqlException is thrown if
        /// any SQL errors occur. This error must be caught</exception>
        /// <exception cref="Exception"> Exception is thrown if any 
        /// non-SQL errors occur. This error must be caught</exception>
        public bool SetCompanyForeignKeys(
            ref dstCompany.tblCompanyRow rdrCompany)
        {
            #region Declarations
            List<CALDATIX.clsBLLMessage> lsBLLMessage = new List<clsBLLMessage>();

            bool blnSuccess = true;
            clsDefaultCompany clsDefaultCompany = new clsDefaultCompany();
            dstDefaultCompany.tblDefaultCompanyDataTable dtblDefaultCompany =
                    new dstDefaultCompany.tblDefaultCompanyDataTable();
            dstDefaultCompany.tblDefaultCompanyRow drowDefaultCompany;

            clsLUBank clsLUBank = new clsLUBank();
            dstLUBank.tblLUBankDataTable dtblLUBank =
                    new dstLUBank.tblLUBankDataTable();

            clsBankAccount clsBankAccount = new clsBankAccount();
            dstBankAccount.tblBankAccountDataTable dtblBankAccount =
                    new dstBankAccount.tblBankAccountDataTable();
            dstBankAccount.tblBankAccountRow drowBankAccount;

            clsBankAccount clsBankAccountHMRC = new clsBankAccount();
            dstBankAccount.tblBankAccountDataTable dtblBankAccountHMRC =
                    new dstBankAccount.tblBankAccountDataTable();
            dstBankAccount.tblBankAccountRow drowBankAccountHMRC;

            clsLUTitle clsLUTitle = new clsLUTitle();
            dstLUTitle.tblLUTitleDataTable dtblLUTitle =
                    new dstLUTitle.tblLUTitleDataTable();

            clsContact clsContact = new clsContact();
            dstContact.tblContactDataTable dtblContact =
                    new dstContact.tblContactDataTable();
            dstContact.tblContactRow drowContact;

            int intBankAccount = 0;
            int intLUPayFrequency = 0;
            int intBACSFileFormat = 0;
            int intContact = 0;
            int intReport = 0;
            int intTaxDistrict = 0;
            int intSection = 0;
            int intContactExtension = 0;
            int intRTILog = 0;
            int intLUPaymentMethod = 0;
            int intLUPensionSchemeType = 0;
            int intLUNICode = 0;
            int intPensionFund = 0;
            int intContactBureau = 0;
            int intAdditionDeductionForiegnTax = 0;
            int intAEPensionSchemeTypeExtension = 0;
            int intBankAccountHMRC = 0;
            int intPKRow = 0;
            int intPKBankAccount = 0;
            int intPKBankAccountHMRC = 0;
            int intPKTitle = 0;
            int intPKContact = 0;
            #endregion
            try
            {
                #region Company Defaults
                // If the default company read fails, the method returns false before any row is
                // created, so the company is not saved with default FKs of 0.
                blnSuccess =
                    clsDefaultCompany.GetDefaultCompanyRows(ref dtblDefaultCompany);
                if (blnSuccess == true)
                {
                    // Only the first default company row is read, so the defaults table must hold
                    // at least one row.
                    drowDefaultCompany =
                        (dstDefaultCompany.tblDefaultCompanyRow)dtblDefaultCompany.Rows[0];

                    intLUPayFrequency = drowDefaultCompany.lngFKLUPayFrequency;
                    intBACSFileFormat = drowDefaultCompany.lngFKLUBACSFileFormat;
                    // The default contact FK is stored in intContactExtension and ends up in
                    // lngFKCompanyExtension, not in lngFKContact.
                    intContactExtension = drowDefaultCompany.lngFKContact;
                    intReport = drowDefaultCompany.lngFKPayslipReport;
                    intTaxDistrict = drowDefaultCompany.lngFKTaxDistrict;
                    intSection = drowDefaultCompany.lngFKSection;
                    intLUPaymentMethod = drowDefaultCompany.lngFKLUPaymentMethod;
                    intLUNICode = drowDefaultCompany.lngFKLUNICode;
                }
                else
                {
                    return blnSuccess;
                }
                #endregion

                #region Create (None) LUBank Row

                // intPKRow becomes the PK of the "(None)" bank. Both new bank accounts below point
                // at it, so each starts with no real bank until the user sets one. Without a
                // "(None)" bank intPKRow stays 0, which also means no bank, so that is no failure.
                clsLUBank.GetPKFromBankName(ref dtblLUBank, "(None)", ref intPKRow);
                #endregion
                #region Create default Company Bank Account Row

                // NewRow only builds the row. It is not added to dtblBankAccount, so the table
                // stays empty and the row is just handed to SaveRow.
                drowBankAccount =
                    (dstBankAccount.tblBankAccountRow)dtblBankAccount.NewRow();

                drowBankAccount.lngFKLUBank = intPKRow;
                drowBankAccount.strBankAccountName = rdrCompany.strCompanyName;

                // These saves use their own calls, not a caller transaction, so the bank account
                // and contact rows stay in the database even if the company insert later fails.
                blnSuccess &= clsBankAccount.SaveRow(
                drowBankAccount, ref intPKBankAccount, ref lsBLLMessage);

                intBankAccount = intPKBankAccount;

                #endregion
                #region Create default Company Bank Account Row for HMRC Bank

                // A second, separate account row is created with the same "(None)" bank and
                // company name so that the HMRC account has its own PK distinct from the main
                // account.
                drowBankAccountHMRC =
                    (dstBankAccount.tblBankAccountRow)dtblBankAccount.NewRow();

                drowBankAccountHMRC.lngFKLUBank = intPKRow;
                drowBankAccountHMRC.strBankAccountName = rdrCompany.strCompanyName;

                blnSuccess &= clsBankAccount.SaveRow(
                drowBankAccountHMRC, ref intPKBankAccountHMRC, ref lsBLLMessage);
                

                intBankAccountHMRC = intPKBankAccountHMRC;
                #endregion

                #region Title Mr for Contact row for Remittance

                // intPKTitle stays 0 if no "Mr" title is found, and the contact is saved with that
                // value.
                blnSuccess &= clsLUTitle.GetPKFromTitleName(ref dtblLUTitle, "Mr", ref intPKTitle);
                #endregion
                #region Create default Contact Bank Account Row for HMRC Bank Remittance

                // The remittance contact gets only a title; every other field keeps its column
                // default.
                drowContact =
                    (dstContact.tblContactRow)dtblContact.NewRow();

                drowContact.lngFKLUTitle = intPKTitle;

                blnSuccess &= clsContact.SaveRow(
                drowContact, ref intPKContact, ref lsBLLMessage);

                // This new contact PK, not the default company's contact, becomes the company's
                // lngFKContact.
                intContact = intPKContact;
                #endregion

                #region Set Company PK

                // Only rdrCompany is changed here; the caller must save it for these FKs to reach
                // the database.
                rdrCompany.lngFKBankAccount = intBankAccount;
                rdrCompany.lngFKLUPayFrequency = intLUPayFrequency;
                rdrCompany.lngFKLUBACSFileFormat = intBACSFileFormat;
                rdrCompany.lngFKContact = intContact;
                rdrCompany.lngFKPayslipReport = intReport;
                rdrCompany.lngFKTaxDistrict = intTaxDistrict;
                rdrCompany.lngFKSection = intSection;
                rdrCompany.lngFKCompanyExtension = intContactExtension;
                // intRTILog, intLUPensionSchemeType, intPensionFund, intContactBureau,
                // intAdditionDeductionForiegnTax and intAEPensionSchemeTypeExtension are never
                // assigned, so these FKs are always set to 0.
                rdrCompany.lngFKRTILog = intRTILog;
                rdrCompany.lngFKLUPaymentMethod = intLUPaymentMethod;
                rdrCompany.lngFKLUPensionSchemeType = intLUPensionSchemeType;
                rdrCompany.lngFKLUNICode = intLUNICode;
                rdrCompany.lngFKPensionFund = intPensionFund;
                rdrCompany.lngFKContactBureau = intContactBureau;
                rdrCompany.lngFKAdditionDeductionForiegnTax = intAdditionDeductionForiegnTax;
                rdrCompany.lngFKAEPensionSchemeType = intAEPensionSchemeTypeExtension;
                rdrCompany.lngFKBankAccountHMRC = intBankAccountHMRC;
                #endregion
            }
            catch (SqlException)
            {
                blnSuccess = false;
                throw;
            }
            catch (Exception)
            {
                blnSuccess = false;
                throw;
            }

            return blnSuccess;
        }

		#endregion

        #region Custom

        /// <summary>
        /// GetCompanyEmailDeliveryMethod
        /// </summary>
        /// <param name="vintPKCompany"></param>
        /// <param name="renmEmailDeliveryMethod"></param>
        /// <returns></returns>
        public bool GetCompanyEmailDeliveryMethod(
            int vintPKCompany,
            ref DraleRix.Email.Enums.EmailDeliveryMethod renmEmailDeliveryMethod)
        {
            // The return value stays false on every path, so callers must take the result from
            // renmEmailDeliveryMethod rather than from the bool.
            bool blnSuccess = false;


            clsCompany clsCompany = new clsCompany();
            dstCompany.tblCompanyDataTable dtblCompany =
                new dstCompany.tblCompanyDataTable();

            try
            {
                // The result of GetCompanyRow is not checked, so an unknown PK leaves the table
                // empty and Rows[0] throws.
                clsCompany.GetCompanyRow(vintPKCompany, ref dtblCompany);

                dstCompany.tblCompanyRow drowCompany =
                    (dstCompany.tblCompanyRow)dtblCompany.Rows[0];

                // The stored integer is cast straight to the enum; a value with no matching member
                // is kept as that raw number.
                renmEmailDeliveryMethod =
                    (DraleRix.Email.Enums.EmailDeliveryMethod)drowCompany.lngEmailDeliveryMethodEnum;

            }
            catch (Exception Ex)
            {
                throw (Ex);
            }

            return blnSuccess;
        }
        
        /// <summary>
        /// GetenmPRPDefinitionFromPRPalignedToTaxperiod
        /// This method takes the boolean value from 
        /// tblCompany and returns the correct enumerated data type
        /// </summary>
        /// <param name="rlngenmPRPDefinition">The correct enum number</param>
        /// <param name="vblnPRPalignedToTaxperiod">The boolean value in tblCompany</param>
        /// <returns>True if Successful</returns>
        public bool GetenmPRPDefinitionFromPRPalignedToTaxperiod( 
            ref int rlngenmPRPDefinition,            
            bool vblnPRPalignedToTaxperiod)
        {
            // The return value stays false on every path; the mapped value is passed back only
            // through rlngenmPRPDefinition.
            bool blnSuccess = false;

            try
            {
                // true maps to PRPAlignedToTaxperiod and false to PRPBetweenSubmissions; there is
                // no third case.
                if (vblnPRPalignedToTaxperiod)
                {
                    rlngenmPRPDefinition = (int)DraleRix.Payroll.Enums.PRPDefinitionEnum.PRPAlignedToTaxperiod;
                }
                else
                {
                    rlngenmPRPDefinition = (int)DraleRix.Payroll.Enums.PRPDefinitionEnum.PRPBetweenSubmissions;
                }

            }
            catch (Exception Ex)
            {
                throw (Ex);
            }

            return blnSuccess;
        }
       

        /// <summary>
        /// IsCompanyHasEmployees
        /// This method returns true if the company has 
        /// employees. The company is defeind by its PK
        /// row identifier passed as an int
        /// </summary>
        /// <param name="vintPKCompany">The company PK</param>
        /// <returns>True if company has employees</returns>
        public bool IsCompanyHasEmployees(int vintPKCompany)
        {
            bool blnSuccess = true;
                                 
            dstEmployee.tblEmployeeDataTable dtblEmployee =
                new dstEmployee.tblEmployeeDataTable();

            clsEmployee clsEmployee = new clsEmployee();

            try
            {
                // All of the company's employee rows are loaded just to count them, so the cost
                // grows with the size of the company.
                clsEmployee.GetRowsByFKCompany(vintPKCompany, ref dtblEmployee);

                // EmployeeType.ALL counts every employee type, so any employee at all makes this
                // true.
                if (clsEmployee.EmployeeCount(dtblEmployee, 
                    DraleRix.Payroll.Enums.EmployeeType.ALL) > 0)
                {
                    blnSuccess = true;
                }                   
                else
                {
                    blnSuccess = false;
                }
                
            }            
            catch (SqlException Ex)
            {                
                throw (Ex);
            }
            catch (Exception Ex)
            {
                throw (Ex);
            }
            
            return blnSuccess;
        }

        /// <summary>
        /// IsCompanyHasEmployees
        /// This method returns true if the company has 
        /// employees. The company is defeind by its PK
        /// tblEmployeeRow which is passed as an read only out
        /// parameter
        /// </summary>
        /// <param name="vdrCompany">The company tblCompanyrow</param>
        /// <returns>True if company has employees</returns>
        public bool IsCompanyHasEmployees(
            dstCompany.tblCompanyRow vdrCompany)
        {
            bool blnSuccess = true;

            dstEmployee.tblEmployeeDataTable dtblEmployee =
                new dstEmployee.tblEmployeeDataTable();

            clsEmployee clsEmployee = new clsEmployee();

            try
            {
                // vdrCompany must not be null; only its lngPKCompany is read.
                clsEmployee.GetRowsByFKCompany(vdrCompany.lngPKCompany, ref dtblEmployee);

                if (clsEmployee.EmployeeCount(dtblEmployee,
                    DraleRix.Payroll.Enums.EmployeeType.ALL) > 0)
                {
                    blnSuccess = true;
                }
                else
                {
                    blnSuccess = false;
                }

            }
            catch (SqlException Ex)
            {
                throw (Ex);
            }
            catch (Exception Ex)
            {
                throw (Ex);
            }

            return blnSuccess;
        }



        /// <summary>
        /// GetEmploymentAllowanceTotals
        /// Get some totals information
        /// This method returns a dataset of payments rows for transactions 
        /// {=PaymentCode,-DeductionCode} which require 
        /// additional employment allowance software for the senior report
        /// Do not use for more than 3 tax years hard codes tblTaxYearWeek tables
        /// Should be a single month of data from the current Period
        /// since this report is done on a monthly basis
        /// The report is sent to the senior after the last installation
        /// payment each month, there are totals for each payment type
        /// Employment Allowance Subcontractor Calculations
        /// selection made on transactions tagged as SeniorReport
        /// Currently the report is NOT allocted by :-
        /// Location
        /// GeneralLedger
        /// AE Group
        /// Department
        /// Division
        /// </summary>
        /// <param name="rdtEmploymentAllowanceTotals"></param>
        ///  <param name="vintStartPeriod"></param>
        ///  <param name="vintEndPeriod"></param>
        ///  <param name="vintFKUser"></param>
        /// <returns>True if successful</returns>
        /// <exception cref="SqlException"> SqlException is thrown if
        /// any SQL errors occur. This error must be caught</exception>
        /// <exception cref="Exception"> Exception is thrown if any 
        /// non-SQL errors occur. This error must be caught</exception>
        public bool GetEmploymentAllowanceTotals(
                ref dstxSelectEmploymentAllowanceTotals.spxSelectEmploymentAllowanceTotalsDataTable rdtEmploymentAllowanceTotals,
            int vintStartPeriod,
            int vintEndPeriod,
            int vintFKUser)
        {
            bool blnSuccess = true;
            BELNETIX.clsDALCompany clsDALCompany = new BELNETIX.clsDALCompany();
            try
            {
                // The period range and user are passed straight to the DAL with no check that
                // vintStartPeriod is not after vintEndPeriod.
                blnSuccess = clsDALCompany.SelectEmploymentAllowanceTotals(
                ref rdtEmploymentAllowanceTotals,
                vintStartPeriod,
                vintEndPeriod,
                vintFKUser);
            }
            catch (SqlException)
            {
                blnSuccess = false;
                throw;
            }
            catch (Exception)
            {
                blnSuccess = false;
                throw;
            }
            return blnSuccess;
        }

        /// <summary>
        /// GetSubContractorTotalsUsingtblSelectionKey
        /// 
        /// This summary method takes the selection created from the user interface
        /// and returns the totals for each contractor employee allowing
        /// the employment allowance report sent to the client to be calculated
        /// The query also adds the sub totals for all employees within the 
        /// returned selection of payment periods
        /// 
        /// Basically the query returns tables which are downloaded to excel
        /// and the excel formula allows us to add subtotals to these lines
        /// and provide totals for all employees
        /// 
        //  This summary method duplicates the drill down queries for the 
        ///  visible reports, but paramaterised for the senior report
        ///  
        ///  This method returns all totals from the transactions
        ///  for this selection and period range
        ///  Items such as
        ///  Employer NIC payments
        ///  company payments
        ///  bacs subcontractor payments etc.
        ///  
        /// </summary>
        /// <param name="rdtSelectSubContractorTotalsUsingtblSelectionKey"></param>
        ///  <param name="vintStartPeriod"></param>
        ///  <param name="vintEndPeriod"></param>
        ///  <param name="vintFKUser"></param>
        /// <returns>True if successful</returns>
        /// <exception cref="SqlException"> SqlException is thrown if
        /// any SQL errors occur. This error must be caught</exception>
        /// <exception cref="Exception"> Exception is thrown if any 
        /// non-SQL errors occur. This error must be caught</exception>
        public bool GetSubContractorTotalsUsingtblSelectionKey(
                ref dstxSelectSubContractorTotalsUsingtblSelectionKey
                .spxSelectSubContractorTotalsUsingtblSelectionKeyDataTable
                rdtSelectSubContractorTotalsUsingtblSelectionKey,
             int vintStartPeriod,
            int vintEndPeriod,
            int vintFKUser)
        {
            bool blnSuccess = true;
            BELNETIX.clsDALCompany clsDALCompany = new BELNETIX.clsDALCompany();
            try
            {
                // The rows returned depend on the selection already stored for vintFKUser, so the
                // selection must be built before this call.
                blnSuccess = clsDALCompany.SelectSubContractorTotalsUsingtblSelectionKey(
                ref rdtSelectSubContractorTotalsUsingtblSelectionKey,
                 vintStartPeriod,
                vintEndPeriod,
                vintFKUser);
            }
            catch (SqlException)
            {
                blnSuccess = false;
                throw;
            }
            catch (Exception)
            {
                blnSuccess = false;
                throw;
            }
            return blnSuccess;
        }

        /// <summary>
        /// GetIRPaymentsTotalsUsingtblSelectionKey
        /// 
        /// This summary method takes the selection created from the user interface
        /// and returns the totals for each Irpayment value
        /// Loan repayment to HMRC
        /// Student Loan
        /// (Term Time Hours Student Deduction i.e.- *unpaid Temporary or
        /// Temporary annual leave,* escapes Student Loan deductions )
        /// 
        /// </summary>
        /// <param name="rdtSelectSubContractorTotalsUsingtblSelectionKey"></param>
        /// <param name="vobjSelection"></param>
        /// <returns>True if successful</returns>
        /// <exception cref="SqlException"> SqlException is thrown if
        /// any SQL errors occur. This error must be caught</exception>
        /// <exception cref="Exception"> Exception is thrown if any 
        /// non-SQL errors occur. This error must be caught</exception>
        public bool GetIRPaymentsTotalsUsingtblSelectionKey(
                ref dstxSelectIRPaymentsTotalsUsingtblSelectionKey
                .spxSelectIRPaymentsTotalsUsingtblSelectionKeyDataTable
                rdtSelectSubContractorTotalsUsingtblSelectionKey,
             DraleRix.Payroll.clsSelectionIRRemittance vobjSelection)
        {
            bool blnSuccess = true;
            BELNETIX.clsDALCompany clsDALCompany = new BELNETIX.clsDALCompany();
            try
            {
                // vobjSelection is passed through unchanged; the DAL decides which IR payment rows
                // it selects.
                blnSuccess = clsDALCompany.SelectIRPaymentsTotalsUsingtblSelectionKey(
                ref rdtSelectSubContractorTotalsUsingtblSelectionKey,
                 vobjSelection);
            }
            catch (SqlException)
            {
                blnSuccess = false;
                throw;
            }
            catch (Exception)
            {
                blnSuccess = false;
                throw;
            }
            return blnSuccess;
        }

        #endregion
        #region Generic

        /// <summary>
        /// Get the row for the given PK (primary key) value
        /// Calls DAL	  to select data from the database
        /// </summary>
        /// <param name="vintPK">PK of the row</param>
        /// <param name="rdtCompany">All info for this record</param>
        /// <returns>True if the selection is successful</returns>
        /// <exception cref="SqlException"> SqlException is thrown if
        /// any SQL errors occur. This error must be caught</exception>
        /// <exception cref="Exception"> Exception is thrown if any 
        /// non-SQL errors occur. This error must be caught</exception>
		public bool GetCompanyRow(int vintPK,
			ref BELNETIX.dstCompany.tblCompanyDataTable rdtCompany)
		{
			bool blnSuccess = true;
			BELNETIX.clsDALCompany clsDALCompany = new BELNETIX.clsDALCompany();

			try
			{
                blnSuccess = clsDALCompany.SelectRow(vintPK,
                    ref rdtCompany);
			}            
			catch (SqlException Ex)
			{
				blnSuccess = false;                    
				throw (Ex);
			}
			catch (Exception Ex)
			{
				blnSuccess = false;                    
				throw (Ex);
			}

			return blnSuccess;
		}

        /// <summary>
        /// Select the data from the base table
        /// Calls DAL	  to select data from the database
        /// </summary>
        /// <param name="rdtCompany"> All the records are returned in this datatable</param>
        /// <returns>True if the selection is successful</returns>
        /// <exception cref="SqlException"> SqlException is thrown if
        /// any SQL errors occur. This error must be caught</exception>
        /// <exception cref="Exception"> Exception is thrown if any 
        /// non-SQL errors occur. This error must be caught</exception>
		public bool GetCompanyRows(
			ref BELNETIX.dstCompany.tblCompanyDataTable rdtCompany)
		{
			bool blnSuccess = true;
			BELNETIX.clsDALCompany clsDALCompany = new BELNETIX.clsDALCompany();
			
			try
			{
                blnSuccess = clsDALCompany.SelectRows(
                    ref rdtCompany);
			}            
			catch (SqlException Ex)
			{
				blnSuccess = false;                    
				throw (Ex);
			}
			catch (Exception Ex)
			{
				blnSuccess = false;                    
				throw (Ex);
			}

			return blnSuccess;
		}

		/// <summary>
		/// Deletes a record in the base table
		/// Calls DAL  to delete the record.
		/// </summary>
        /// <param name="vintPK">PK of the row to delete</param>
        /// <returns>True if the deleted is successful</returns>
        /// <exception cref="SqlException"> SqlException is thrown if
        /// any SQL errors occur. This error must be caught</exception>
        /// <exception cref="Exception"> Exception is thrown if any 
        /// non-SQL errors occur. This error must be caught</exception>
		public bool DeleteCompanyRow(int vintPK)
		{
			bool blnSuccess = true;
			BELNETIX.clsDALCompany clsDALCompany = new BELNETIX.clsDALCompany();

			try
			{                
                // Rows in other tables that refer to this company are not removed here.
                blnSuccess = clsDALCompany.DeleteRow(vintPK);		
			}            
			catch (SqlException Ex)
			{
				blnSuccess = false;                    
				throw (Ex);
			}
			catch (Exception Ex)
			{
				blnSuccess = false;                    
				throw (Ex);
			}

			return blnSuccess;
		}

        /// <summary>
        /// Deletes all the records in the base table
        /// Calls DAL  to delete the record.
        /// </summary>
        /// <returns>True if the deleted is successful</returns>
        /// <exception cref="SqlException"> SqlException is thrown if
        /// any SQL errors occur. This error must be caught</exception>
        /// <exception cref="Exception"> Exception is thrown if any 
        /// non-SQL errors occur. This error must be caught</exception>
		public bool DeleteCompanyRows()
		{
			bool blnSuccess = true;
			BELNETIX.clsDALCompany clsDALCompany = new BELNETIX.clsDALCompany();

			try
			{                
                // This removes every company row, not just one, through a single DAL call.
                blnSuccess = clsDALCompany.DeleteRows();		
			}            
			catch (SqlException Ex)
			{
				blnSuccess = false;                    
				throw (Ex);
			}
			catch (Exception Ex)
			{
				blnSuccess = false;                    
				throw (Ex);
			}

			return blnSuccess;
		}

		/// <summary>
        /// Inserts a new row in the base table.
        /// PK value is returned to the calling program
        /// Calls DAL  to update the record.
		/// </summary>
		/// <param name="vdrCompany">DataRow which represents the insert data</param>
		/// <param name="rintPKRowJustInserted">Primary key just inserted</param>
        /// <param name="rlsBLLMessage">Collection of error messages
        /// to be displayed on the screen by the ware</param>
        /// <returns>True if the deleted is successful</returns>
        /// <exception cref="SqlException"> SqlException is thrown if
        /// any SQL errors occur. This error must be caught</exception>
        /// <exception cref="Exception"> Exception is thrown if any 
        /// non-SQL errors occur. This error must be caught</exception>
		public bool InsertRow(
			BELNETIX.dstCompany.tblCompanyRow vdrCompany,
			ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage)
		{
			bool blnSuccess = true;
			BELNETIX.clsDALCompany clsDALCompany = new BELNETIX.clsDALCompany();
            clsCompanyValidate clsCompanyValidate = new clsCompanyValidate();

			try
			{
                // Validation runs first; if it fails nothing reaches the database and the reasons
                // are added to rlsBLLMessage for the screen to show.
                if (clsCompanyValidate.ValidateCompany(vdrCompany, ref rlsBLLMessage))
				{
                    blnSuccess = clsDALCompany.InsertRow(vdrCompany, ref rintPKRowJustInserted);
				}
				else
				{
					blnSuccess = false;
				}
			}
			catch (SqlException Ex)
			{
				blnSuccess = false;                    
				throw (Ex);
			}
			catch (Exception Ex)
			{
				blnSuccess = false;                    
				throw (Ex);
			}

			return blnSuccess;
		}


        /// <summary>
        /// Inserts a new row in the base table.
        /// PK value is returned to the calling program
        /// Calls DAL  to update the record.
        /// This version is for use in a transaction
        /// a connection and a transaction are passed as read /
        /// write variables
        /// </summary>
        /// <param name="vdrCompany">DataRow which represents the insert data</param>
        /// <param name="rintPKRowJustInserted">Primary key just inserted</param>
        /// <param name="rlsBLLMessage">Collection of error messages
        /// to be displayed on the screen by the ware</param>
        /// <param name="rcnn">The transaction database connection</param>
        /// <param name="rtrn">The transaction</param>
        /// <returns>True if the deleted is successful</returns>
        /// <exception cref="SqlException"> SqlException is thrown if
        /// any SQL errors occur. This error must be caught</exception>
        /// <exception cref="Exception"> Exception is thrown if any 
        /// non-SQL errors occur. This error must be caught</exception>
        public bool InsertRow(
            BELNETIX.dstCompany.tblCompanyRow vdrCompany,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            BELNETIX.clsDALCompany clsDALCompany = new BELNETIX.clsDALCompany();
            clsCompanyValidate clsCompanyValidate = new clsCompanyValidate();

            try
            {
                // If validation fails, nothing is written and the transaction is left for the
                // caller to roll back or continue.
                if (clsCompanyValidate.ValidateCompany(vdrCompany, ref rlsBLLMessage))
                {
                    blnSuccess = clsDALCompany.InsertRow(vdrCompany,
                        ref rintPKRowJustInserted,
                        ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = false;
                }
            }

            catch (SqlException Ex)
            {
                blnSuccess = false;
                throw (Ex);
            }
            catch (Exception Ex)
            {
                blnSuccess = false;
                throw (Ex);
            }

            return blnSuccess;
        }

        /// <summary>
        /// Updates a new row in the base table.
        /// PK value is returned to the calling program
        /// Calls DAL  to update the record.
        /// </summary>
        /// <param name="vdrCompany">DataRow which represents the insert data</param>
        /// <param name="rlsBLLMessage">Collection of error messages
        /// to be displayed on the screen by the ware</param>
        /// <returns>True if the deleted is successful</returns>
        /// <exception cref="SqlException"> SqlException is thrown if
        /// any SQL errors occur. This error must be caught</exception>
        /// <exception cref="Exception"> Exception is thrown if any 
        /// non-SQL errors occur. This error must be caught</exception>
        public bool UpdateRow(
			BELNETIX.dstCompany.tblCompanyRow vdrCompany,
			ref List<clsBLLMessage> rlsBLLMessage)
		{
			bool blnSuccess = true;
			BELNETIX.clsDALCompany clsDALCompany = new BELNETIX.clsDALCompany();
            clsCompanyValidate clsCompanyValidate = new clsCompanyValidate();

			try
			{
                // The row is only sent to the DAL once validation passes; messages from a failed
                // check are added to rlsBLLMessage.
                if (clsCompanyValidate.ValidateCompany(vdrCompany, ref rlsBLLMessage))
				{
                    blnSuccess = clsDALCompany.UpdateRow(vdrCompany);		
				}
				else
				{
					blnSuccess = false;
				}
			}
			catch (SqlException Ex)
			{
				blnSuccess = false;                    
				throw (Ex);
			}
			catch (Exception Ex)
			{
				blnSuccess = false;                    
				throw (Ex);
			}

			return blnSuccess;
		}

        /// <summary>
        /// Updates a new row in the base table.
        /// PK value is returned to the calling program
        /// Calls DAL  to update the record.
        /// This version is for use in a transaction
        /// a connection and a transaction are passed as read /
        /// write variables
        /// </summary>
        /// <param name="vdrCompany">DataRow which represents the insert data</param>
        /// <param name="rlsBLLMessage">Collection of error messages
        /// to be displayed on the screen by the ware</param>
        /// <param name="rcnn">The transaction database connection</param>
        /// <param name="rtrn">The transaction</param>
        /// <returns>True if the deleted is successful</returns>
        /// <exception cref="SqlException"> SqlException is thrown if
        /// any SQL errors occur. This error must be caught</exception>
        /// <exception cref="Exception"> Exception is thrown if any 
        /// non-SQL errors occur. This error must be caught</exception>
        public bool UpdateRow(
            BELNETIX.dstCompany.tblCompanyRow vdrCompany,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            BELNETIX.clsDALCompany clsDALCompany = new BELNETIX.clsDALCompany();
            clsCompanyValidate clsCompanyValidate = new clsCompanyValidate();

            try
            {
                // Validation runs before the update in the caller's transaction; the transaction
                // is not touched when it fails.
                if (clsCompanyValidate.ValidateCompany(vdrCompany, ref rlsBLLMessage))
                {
                    blnSuccess = clsDALCompany.UpdateRow(vdrCompany, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException Ex)
            {
                blnSuccess = false;
                throw (Ex);
            }
            catch (Exception Ex)
            {
                blnSuccess = false;
                throw (Ex);
            }

            return blnSuccess;
        }

        /// <summary>
        /// Saves (updates or inserts) a row in the the base table
        /// This method tests the primary key value, if zero inserts, otherwise updates
        /// for the main data row.
        /// </summary>
        /// <param name="vdrCompany">DataRow which represents the insert data</param>
        /// <param name="rintPKRowJustInserted">Primary key just inserted</param>
        /// <param name="rlsBLLMessage">Collection of messages
        /// These messages are returned to the data entry ware
        /// on rolling back to ware. Then the ware displays them
        /// to the user</param>
        /// <returns></returns>
        public bool SaveRow(
          BELNETIX.dstCompany.tblCompanyRow vdrCompany,
          ref int rintPKRowJustInserted,
          ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            BELNETIX.clsDALCompany clsDALCompany = new BELNETIX.clsDALCompany();

            try
            {
                // Any PK of 0 or below is treated as new and inserted; only a positive PK is
                // updated.
                if (vdrCompany.lngPKCompany > 0)
                {
                    // Unlike InsertRow and UpdateRow, SaveRow calls the DAL directly with no
                    // clsCompanyValidate check, and rlsBLLMessage is never filled.
                    blnSuccess = clsDALCompany.UpdateRow(vdrCompany);
                }
                else
                {
                    // rintPKRowJustInserted is set only on the insert path; on update it keeps
                    // whatever value the caller passed in.
                    blnSuccess = clsDALCompany.InsertRow(vdrCompany, ref rintPKRowJustInserted);
                }
            }

            catch (SqlException Ex)
            {
                blnSuccess = false;
                throw (Ex);
            }
            catch (Exception Ex)
            {
                blnSuccess = false;
                throw (Ex);
            }

            return blnSuccess;
        }

        /// <summary>
        /// Saves (updates or inserts) a row in the the base
        /// table. This version is for transactions.
        /// This method tests the primary key value, if zero inserts, otherwise updates.
        /// for the main data row.
        /// A connection and a transaction are passed as parameters.
        /// </summary>
        /// <param name="vdrCompany">The data row to save</param>
        /// <param name="rintPKRowJustInserted">The PK of the save row</param>
        /// <param name="rlsBLLMessage">Collection of error messages
        /// to be displayed on the screen by the ware</param>
        /// <param name="rcnn">The transaction connection</param>
        /// <param name="rtrn">The transaction</param>
        /// <returns>Whether an error ocurred or not</returns>
        public bool SaveRow(
          BELNETIX.dstCompany.tblCompanyRow vdrCompany,
          ref int rintPKRowJustInserted,
          ref List<clsBLLMessage> rlsBLLMessage,
          ref SqlConnection rcnn,
          ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            BELNETIX.clsDALCompany clsDALCompany = new BELNETIX.clsDALCompany();

            try
            {
                // Same rule as the non-transaction SaveRow: a PK above 0 updates and anything else
                // inserts, both inside the caller's transaction.
                if (vdrCompany.lngPKCompany > 0)
                {
                    blnSuccess =
                        clsDALCompany.UpdateRow(vdrCompany, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess =
                        clsDALCompany.InsertRow(vdrCompany, ref rintPKRowJustInserted,
                        ref rcnn, ref rtrn);
                }
            }

            catch (SqlException Ex)
            {
                blnSuccess = false;
                throw (Ex);
            }
            catch (Exception Ex)
            {
                blnSuccess = false;
                throw (Ex);
            }

            return blnSuccess;
        }

        /// <summary>
        /// GetRowsByFKBankAccount
        /// Gets all company rows for this row FK
        /// Calls DAL	  to select data from the database
        /// </summary>
        /// <param name="vintFK">Foreign key value</param>
        /// <param name="rdtCompany">This table containing the 
        /// rows for this table for the given FK</param>
        /// <returns>True if the selection is successful</returns>
        /// <exception cref="SqlException"> SqlException is thrown if
        /// any SQL errors occur. This error must be caught</exception>
        /// <exception cref="Exception"> Exception is thrown if any 
        /// non-SQL errors occur. This error must be caught</exception>
		public bool GetRowsByFKBankAccount(
            int vintFK,
            ref BELNETIX.dstCompany.tblCompanyDataTable rdtCompany)
		{
			bool blnSuccess = true;
			BELNETIX.clsDALCompany clsDALCompany = new BELNETIX.clsDALCompany();
			
			try
			{
                blnSuccess = clsDALCompany.SelectByFKBankAccount(vintFK,
                    ref rdtCompany);
			}
			catch (SqlException Ex)
			{
				blnSuccess = false;                    
				throw (Ex);
			}
			catch (Exception Ex)
			{
				blnSuccess = false;                    
				throw (Ex);
			}

			return blnSuccess;
		}

        /// <summary>
        /// GetRowsByFKLUPayFrequency
        /// Gets all company rows for this row FK
        /// Calls DAL	  to select data from the database
        /// </summary>
        /// <param name="vintFK">Foreign key value</param>
        /// <param name="rdtCompany">This table containing the 
        /// rows for this table for the given FK</param>
        /// <returns>True if the selection is successful</returns>
        /// <exception cref="SqlException"> SqlException is thrown if
        /// any SQL errors occur. This error must be caught</exception>
        /// <exception cref="Exception"> Exception is thrown if any 
        /// non-SQL errors occur. This error must be caught</exception>
		public bool GetRowsByFKLUPayFrequency(
            int vintFK,
            ref BELNETIX.dstCompany.tblCompanyDataTable rdtCompany)
		{
			bool blnSuccess = true;
			BELNETIX.clsDALCompany clsDALCompany = new BELNETIX.clsDALCompany();
			
			try
			{
                blnSuccess = clsDALCompany.SelectByFKLUPayFrequency(vintFK,
                    ref rdtCompany);
			}
			catch (SqlException Ex)
			{
				blnSuccess = false;                    
				throw (Ex);
			}
			catch (Exception Ex)
			{
				blnSuccess = false;                    
				throw (Ex);
			}

			return blnSuccess;
		}

        /// <summary>
        /// GetRowsByFKLUBACSFileFormat
        /// Gets all company rows for this row FK
        /// Calls DAL	  to select data from the database
        /// </summary>
        /// <param name="vintFK">Foreign key value</param>
        /// <param name="rdtCompany">This table containing the 
        /// rows for this table for the given FK</param>
        /// <returns>True if the selection is successful</returns>
        /// <exception cref="SqlException"> SqlException is thrown if
        /// any SQL errors occur. This error must be caught</exception>
        /// <exception cref="Exception"> Exception is thrown if any 
        /// non-SQL errors occur. This error must be caught</exception>
		public bool GetRowsByFKLUBACSFileFormat(
            int vintFK,
            ref BELNETIX.dstCompany.tblCompanyDataTable rdtCompany)
		{
			bool blnSuccess = true;
			BELNETIX.clsDALCompany clsDALCompany = new BELNETIX.clsDALCompany();
			
			try
			{
                blnSuccess = clsDALCompany.SelectByFKLUBACSFileFormat(vintFK,
                    ref rdtCompany);
			}
			catch (SqlException Ex)
			{
				blnSuccess = false;                    
				throw (Ex);
			}
			catch (Exception Ex)
			{
				blnSuccess = false;                    
				throw (Ex);
			}

			return blnSuccess;
		}

        /// <summary>
        /// GetRowsByFKContact
        /// Gets all company rows for this row FK
        /// Calls DAL	  to select data from the database
        /// </summary>
        /// <param name="vintFK">Foreign key value</param>
        /// <param name="rdtCompany">This table containing the 
        /// rows for this table for the given FK</param>
        /// <returns>True if the selection is successful</returns>
        /// <exception cref="SqlException"> SqlException is thrown if
        /// any SQL errors occur. This error must be caught</exception>
        /// <exception cref="Exception"> Exception is thrown if any 
        /// non-SQL errors occur. This error must be caught</exception>
		public bool GetRowsByFKContact(
            int vintFK,
            ref BELNETIX.dstCompany.tblCompanyDataTable rdtCompany)
		{
			bool blnSuccess = true;
			BELNETIX.clsDALCompany clsDALCompany = new BELNETIX.clsDALCompany();
			
			try
			{
                blnSuccess = clsDALCompany.SelectByFKContact(vintFK,
                    ref rdtCompany);
			}
			catch (SqlException Ex)
			{
				blnSuccess = false;                    
				throw (Ex);
			}
			catch (Exception Ex)
			{
				blnSuccess = false;                    
				throw (Ex);
			}

			return blnSuccess;
		}

        /// <summary>
        /// GetRowsByFKPayslipReport
        /// Gets all company rows for this row FK
        /// Calls DAL	  to select data from the database
        /// </summary>
        /// <param name="vintFK">Foreign key value</param>
        /// <param name="rdtCompany">This table containing the 
        /// rows for this table for the given FK</param>
        /// <returns>True if the selection is successful</returns>
        /// <exception cref="SqlException"> SqlException is thrown if
        /// any SQL errors occur. This error must be caught</exception>
        /// <exception cref="Exception"> Exception is thrown if any 
        /// non-SQL errors occur. This error must be caught</exception>
		public bool GetRowsByFKPayslipReport(
            int vintFK,
            ref BELNETIX.dstCompany.tblCompanyDataTable rdtCompany)
		{
			bool blnSuccess = true;
			BELNETIX.clsDALCompany clsDALCompany = new BELNETIX.clsDALCompany();
			
			try
			{
                blnSuccess = clsDALCompany.SelectByFKPayslipReport(vintFK,
                    ref rdtCompany);
			}
			catch (SqlException Ex)
			{
				blnSuccess = false;                    
				throw (Ex);
			}
			catch (Exception Ex)
			{
				blnSuccess = false;                    
				throw (Ex);
			}

			return blnSuccess;
		}

        /// <summary>
        /// GetRowsByFKTaxDistrict
        /// Gets all company rows for this row FK
        /// Calls DAL	  to select data from the database
        /// </summary>
        /// <param name="vintFK">Foreign key value</param>
        /// <param name="rdtCompany">This table containing the 
        /// rows for this table for the given FK</param>
        /// <returns>True if the selection is successful</returns>
        /// <exception cref="SqlException"> SqlException is thrown if
        /// any SQL errors occur. This error must be caught</exception>
        /// <exception cref="Exception"> Exception is thrown if any 
        /// non-SQL errors occur. This error must be caught</exception>
		public bool GetRowsByFKTaxDistrict(
            int vintFK,
            ref BELNETIX.dstCompany.tblCompanyDataTable rdtCompany)
		{
			bool blnSuccess = true;
			BELNETIX.clsDALCompany clsDALCompany = new BELNETIX.clsDALCompany();
			
			try
			{
                blnSuccess = clsDALCompany.SelectByFKTaxDistrict(vintFK,
                    ref rdtCompany);
			}
			catch (SqlException Ex)
			{
				blnSuccess = false;                    
				throw (Ex);
			}
			catch (Exception Ex)
			{
				blnSuccess = false;                    
				throw (Ex);
			}

			return blnSuccess;
		}

        /// <summary>
        /// GetRowsByFKSection
        /// Gets all company rows for this row FK
        /// Calls DAL	  to select data from the database
        /// </summary>
        /// <param name="vintFK">Foreign key value</param>
        /// <param name="rdtCompany">This table containing the 
        /// rows for this table for the given FK</param>
        /// <returns>True if the selection is successful</returns>
        /// <exception cref="SqlException"> SqlException is thrown if
        /// any SQL errors occur. This error must be caught</exception>
        /// <exception cref="Exception"> Exception is thrown if any 
        /// non-SQL errors occur. This error must be caught</exception>
		public bool GetRowsByFKSection(
            int vintFK,
            ref BELNETIX.dstCompany.tblCompanyDataTable rdtCompany)
		{
			bool blnSuccess = true;
			BELNETIX.clsDALCompany clsDALCompany = new BELNETIX.clsDALCompany();
			
			try
			{
                blnSuccess = clsDALCompany.SelectByFKSection(vintFK,
                    ref rdtCompany);
			}
			catch (SqlException Ex)
			{
				blnSuccess = false;                    
				throw (Ex);
			}
			catch (Exception Ex)
			{
				blnSuccess = false;                    
				throw (Ex);
			}

			return blnSuccess;
		}

        /// <summary>
        /// GetRowsByFKCompanyExtension
        /// Gets all company rows for this row FK
        /// Calls DAL	  to select data from the database
        /// </summary>
        /// <param name="vintFK">Foreign key value</param>
        /// <param name="rdtCompany">This table containing the 
        /// rows for this table for the given FK</param>
        /// <returns>True if the selection is successful</returns>
        /// <exception cref="SqlException"> SqlException is thrown if
        /// any SQL errors occur. This error must be caught</exception>
        /// <exception cref="Exception"> Exception is thrown if any 
        /// non-SQL errors occur. This error must be caught</exception>
		public bool GetRowsByFKCompanyExtension(
            int vintFK,
            ref BELNETIX.dstCompany.tblCompanyDataTable rdtCompany)
		{
			bool blnSuccess = true;
			BELNETIX.clsDALCompany clsDALCompany = new BELNETIX.clsDALCompany();
			
			try
			{
                blnSuccess = clsDALCompany.SelectByFKCompanyExtension(vintFK,
                    ref rdtCompany);
			}
			catch (SqlException Ex)
			{
				blnSuccess = false;                    
				throw (Ex);
			}
			catch (Exception Ex)
			{
				blnSuccess = false;                    
				throw (Ex);
			}

			return blnSuccess;
		}

        /// <summary>
        /// GetRowsByFKRTILog
        /// Gets all company rows for this row FK
        /// Calls DAL	  to select data from the database
        /// </summary>
        /// <param name="vintFK">Foreign key value</param>
        /// <param name="rdtCompany">This table containing the 
        /// rows for this table for the given FK</param>
        /// <returns>True if the selection is successful</returns>
        /// <exception cref="SqlException"> SqlException is thrown if
        /// any SQL errors occur. This error must be caught</exception>
        /// <exception cref="Exception"> Exception is thrown if any 
        /// non-SQL errors occur. This error must be caught</exception>
		public bool GetRowsByFKRTILog(
            int vintFK,
            ref BELNETIX.dstCompany.tblCompanyDataTable rdtCompany)
		{
			bool blnSuccess = true;
			BELNETIX.clsDALCompany clsDALCompany = new BELNETIX.clsDALCompany();
			
			try
			{
                blnSuccess = clsDALCompany.SelectByFKRTILog(vintFK,
                    ref rdtCompany);
			}
			catch (SqlException Ex)
			{
				blnSuccess = false;                    
				throw (Ex);
			}
			catch (Exception Ex)
			{
				blnSuccess = false;                    
				throw (Ex);
			}

			return blnSuccess;
		}

        /// <summary>
        /// GetRowsByFKLUPaymentMethod
        /// Gets all company rows for this row FK
        /// Calls DAL	  to select data from the database
        /// </summary>
        /// <param name="vintFK">Foreign key value</param>
        /// <param name="rdtCompany">This table containing the 
        /// rows for this table for the given FK</param>
        /// <returns>True if the selection is successful</returns>
        /// <exception cref="SqlException"> SqlException is thrown if
        /// any SQL errors occur. This error must be caught</exception>
        /// <exception cref="Exception"> Exception is thrown if any 
        /// non-SQL errors occur. This error must be caught</exception>
		public bool GetRowsByFKLUPaymentMethod(
            int vintFK,
            ref BELNETIX.dstCompany.tblCompanyDataTable rdtCompany)
		{
			bool blnSuccess = true;
			BELNETIX.clsDALCompany clsDALCompany = new BELNETIX.clsDALCompany();
			
			try
			{
                blnSuccess = clsDALCompany.SelectByFKLUPaymentMethod(vintFK,
                    ref rdtCompany);
			}
			catch (SqlException Ex)
			{
				blnSuccess = false;                    
				throw (Ex);
			}
			catch (Exception Ex)
			{
				blnSuccess = false;                    
				throw (Ex);
			}

			return blnSuccess;
		}

        /// <summary>
        /// GetRowsByFKLUPensionSchemeType
        /// Gets all company rows for this row FK
        /// Calls DAL	  to select data from the database
        /// </summary>
        /// <param name="vintFK">Foreign key value</param>
        /// <param name="rdtCompany">This table containing the 
        /// rows for this table for the given FK</param>
        /// <returns>True if the selection is successful</returns>
        /// <exception cref="SqlException"> SqlException is thrown if
        /// any SQL errors occur. This error must be caught</exception>
        /// <exception cref="Exception"> Exception is thrown if any 
        /// non-SQL errors occur. This error must be caught</exception>
		public bool GetRowsByFKLUPensionSchemeType(
            int vintFK,
            ref BELNETIX.dstCompany.tblCompanyDataTable rdtCompany)
		{
			bool blnSuccess = true;
			BELNETIX.clsDALCompany clsDALCompany = new BELNETIX.clsDALCompany();
			
			try
			{
                blnSuccess = clsDALCompany.SelectByFKLUPensionSchemeType(vintFK,
                    ref rdtCompany);
			}
			catch (SqlException Ex)
			{
				blnSuccess = false;                    
				throw (Ex);
			}
			catch (Exception Ex)
			{
				blnSuccess = false;                    
				throw (Ex);
			}

			return blnSuccess;
		}

        /// <summary>
        /// GetRowsByFKLUNICode
        /// Gets all company rows for this row FK
        /// Calls DAL	  to select data from the database
        /// </summary>
        /// <param name="vintFK">Foreign key value</param>
        /// <param name="rdtCompany">This table containing the 
        /// rows for this table for the given FK</param>
        /// <returns>True if the selection is successful</returns>
        /// <exception cref="SqlException"> SqlException is thrown if
        /// any SQL errors occur. This error must be caught</exception>
        /// <exception cref="Exception"> Exception is thrown if any 
        /// non-SQL errors occur. This error must be caught</exception>
		public bool GetRowsByFKLUNICode(
            int vintFK,
            ref BELNETIX.dstCompany.tblCompanyDataTable rdtCompany)
		{
			bool blnSuccess = true;
			BELNETIX.clsDALCompany clsDALCompany = new BELNETIX.clsDALCompany();
			
			try
			{
                blnSuccess = clsDALCompany.SelectByFKLUNICode(vintFK,
                    ref rdtCompany);
			}
			catch (SqlException Ex)
			{
				blnSuccess = false;                    
				throw (Ex);
			}
			catch (Exception Ex)
			{
				blnSuccess = false;                    
				throw (Ex);
			}

			return blnSuccess;
		}

        /// <summary>
        /// GetRowsByFKPensionFund
        /// Gets all company rows for this row FK
        /// Calls DAL	  to select data from the database
        /// </summary>
        /// <param name="vintFK">Foreign key value</param>
        /// <param name="rdtCompany">This table containing the 
        /// rows for this table for the given FK</param>
        /// <returns>True if the selection is successful</returns>
        /// <exception cref="SqlException"> SqlException is thrown if
        /// any SQL errors occur. This error must be caught</exception>
        /// <exception cref="Exception"> Exception is thrown if any 
        /// non-SQL errors occur. This error must be caught</exception>
		public bool GetRowsByFKPensionFund(
            int vintFK,
            ref BELNETIX.dstCompany.tblCompanyDataTable rdtCompany)
		{
			bool blnSuccess = true;
			BELNETIX.clsDALCompany clsDALCompany = new BELNETIX.clsDALCompany();
			
			try
			{
                blnSuccess = clsDALCompany.SelectByFKPensionFund(vintFK,
                    ref rdtCompany);
			}
			catch (SqlException Ex)
			{
				blnSuccess = false;                    
				throw (Ex);
			}
			catch (Exception Ex)
			{
				blnSuccess = false;                    
				throw (Ex);
			}

			return blnSuccess;
		}

        /// <summary>
        /// GetRowsByFKContactBureau
        /// Gets all company rows for this row FK
        /// Calls DAL	  to select data from the database
        /// </summary>
        /// <param name="vintFK">Foreign key value</param>
        /// <param name="rdtCompany">This table containing the 
        /// rows for this table for the given FK</param>
        /// <returns>True if the selection is successful</returns>
        /// <exception cref="SqlException"> SqlException is thrown if
        /// any SQL errors occur. This error must be caught</exception>
        /// <exception cref="Exception"> Exception is thrown if any 
        /// non-SQL errors occur. This error must be caught</exception>
		public bool GetRowsByFKContactBureau(
            int vintFK,
            ref BELNETIX.dstCompany.tblCompanyDataTable rdtCompany)
		{
			bool blnSuccess = true;
			BELNETIX.clsDALCompany clsDALCompany = new BELNETIX.clsDALCompany();
			
			try
			{
                blnSuccess = clsDALCompany.SelectByFKContactBureau(vintFK,
                    ref rdtCompany);
			}
			catch (SqlException Ex)
			{
				blnSuccess = false;                    
				throw (Ex);
			}
			catch (Exception Ex)
			{
				blnSuccess = false;                    
				throw (Ex);
			}

			return blnSuccess;
		}

        /// <summary>
        /// GetRowsByFKAdditionDeductionForiegnTax
        /// Gets all company rows for this row FK
        /// Calls DAL	  to select data from the database
        /// </summary>
        /// <param name="vintFK">Foreign key value</param>
        /// <param name="rdtCompany">This table containing the 
        /// rows for this table for the given FK</param>
        /// <returns>True if the selection is successful</returns>
        /// <exception cref="SqlException"> SqlException is thrown if
        /// any SQL errors occur. This error must be caught</exception>
        /// <exception cref="Exception"> Exception is thrown if any 
        /// non-SQL errors occur. This error must be caught</exception>
		public bool GetRowsByFKAdditionDeductionForiegnTax(
            int vintFK,
            ref BELNETIX.dstCompany.tblCompanyDataTable rdtCompany)
		{
			bool blnSuccess = true;
			BELNETIX.clsDALCompany clsDALCompany = new BELNETIX.clsDALCompany();
			
			try
			{
                blnSuccess = clsDALCompany.SelectByFKAdditionDeductionForiegnTax(vintFK,
                    ref rdtCompany);
			}
			catch (SqlException Ex)
			{
				blnSuccess = false;                    
				throw (Ex);
			}
			catch (Exception Ex)
			{
				blnSuccess = false;                    
				throw (Ex);
			}

			return blnSuccess;
		}

        /// <summary>
        /// GetRowsByFKAEPensionSchemeType
        /// Gets all company rows for this row FK
        /// Calls DAL	  to select data from the database
        /// </summary>
        /// <param name="vintFK">Foreign key value</param>
        /// <param name="rdtCompany">This table containing the 
        /// rows for this table for the given FK</param>
        /// <returns>True if the selection is successful</returns>
        /// <exception cref="SqlException"> SqlException is thrown if
        /// any SQL errors occur. This error must be caught</exception>
        /// <exception cref="Exception"> Exception is thrown if any 
        /// non-SQL errors occur. This error must be caught</exception>
		public bool GetRowsByFKAEPensionSchemeType(
            int vintFK,
            ref BELNETIX.dstCompany.tblCompanyDataTable rdtCompany)
		{
			bool blnSuccess = true;
			BELNETIX.clsDALCompany clsDALCompany = new BELNETIX.clsDALCompany();
			
			try
			{
                blnSuccess = clsDALCompany.SelectByFKAEPensionSchemeType(vintFK,
                    ref rdtCompany);
			}
			catch (SqlException Ex)
			{
				blnSuccess = false;                    
				throw (Ex);
			}
			catch (Exception Ex)
			{
				blnSuccess = false;                    
				throw (Ex);
			}

			return blnSuccess;
		}

        /// <summary>
        /// GetRowsByFKBankAccountHMRC
        /// Gets all company rows for this row FK
        /// Calls DAL	  to select data from the database
        /// </summary>
        /// <param name="vintFK">Foreign key value</param>
        /// <param name="rdtCompany">This table containing the 
        /// rows for this table for the given FK</param>
        /// <returns>True if the selection is successful</returns>
        /// <exception cref="SqlException"> SqlException is thrown if
        /// any SQL errors occur. This error must be caught</exception>
        /// <exception cref="Exception"> Exception is thrown if any 
        /// non-SQL errors occur. This error must be caught</exception>
		public bool GetRowsByFKBankAccountHMRC(
            int vintFK,
            ref BELNETIX.dstCompany.tblCompanyDataTable rdtCompany)
		{
			bool blnSuccess = true;
			BELNETIX.clsDALCompany clsDALCompany = new BELNETIX.clsDALCompany();
			
			try
			{
                blnSuccess = clsDALCompany.SelectByFKBankAccountHMRC(vintFK,
                    ref rdtCompany);
			}
			catch (SqlException Ex)
			{
				blnSuccess = false;                    
				throw (Ex);
			}
			catch (Exception Ex)
			{
				blnSuccess = false;                    
				throw (Ex);
			}

			return blnSuccess;
		}

        /// <summary>
        /// DeleteRowsByFKBankAccount
        /// Deletes all company rows for this row FK
        /// Calls DAL
        ///  to delete data from the database
        /// </summary>
        /// <param name="vintFK">The foreign key deleted</param>
        /// <returns>True if the deleted is successful</returns>
        /// <exception cref="SqlException"> SqlException is thrown if
        /// any SQL errors occur. This error must be caught</exception>
        /// <exception cref="Exception"> Exception is thrown if any 
        /// non-SQL errors occur. This error must be caught</exception>
		public bool DeleteRowsByFKBankAccount(
            int vintFK)
		{
			bool blnSuccess = true;
            BELNETIX.clsDALCompany clsDALCompany = new BELNETIX.clsDALCompany();

			try
			{
                // This deletes every company row that points at the given bank account.
                blnSuccess = clsDALCompany.DeleteByFKBankAccount(vintFK);	
			}
			catch (SqlException Ex)
			{
				blnSuccess = false;                    
				throw (Ex);
			}
			catch (Exception Ex)
			{
				blnSuccess = false;
				throw (Ex);
			}

			return blnSuccess;
		}

        /// <summary>
        /// DeleteRowsByFKLUPayFrequency
        /// Deletes all company rows for this row FK
        /// Calls DAL
        ///  to delete data from the database
        /// </summary>
        /// <param name="vintFK">The foreign key deleted</param>
        /// <returns>True if the deleted is successful</returns>
        /// <exception cref="SqlException"> SqlException is thrown if
        /// any SQL errors occur. This error must be caught</exception>
        /// <exception cref="Exception"> Exception is thrown if any 
        /// non-SQL errors occur. This error must be caught</exception>
		public bool DeleteRowsByFKLUPayFrequency(
            int vintFK)
		{
			bool blnSuccess = true;
            BELNETIX.clsDALCompany clsDALCompany = new BELNETIX.clsDALCompany();

			try
			{
                blnSuccess = clsDALCompany.DeleteByFKLUPayFrequency(vintFK);	
			}
			catch (SqlException Ex)
			{
				blnSuccess = false;                    
				throw (Ex);
			}
			catch (Exception Ex)
			{
				blnSuccess = false;
				throw (Ex);
			}

			return blnSuccess;
		}

        /// <summary>
        /// DeleteRowsByFKLUBACSFileFormat
        /// Deletes all company rows for this row FK
        /// Calls DAL
        ///  to delete data from the database
        /// </summary>
        /// <param name="vintFK">The foreign key deleted</param>
        /// <returns>True if the deleted is successful</returns>
        /// <exception cref="SqlException"> SqlException is thrown if
        /// any SQL errors occur. This error must be caught</exception>
        /// <exception cref="Exception"> Exception is thrown if any 
        /// non-SQL errors occur. This error must be caught</exception>
		public bool DeleteRowsByFKLUBACSFileFormat(
            int vintFK)
		{
			bool blnSuccess = true;
            BELNETIX.clsDALCompany clsDALCompany = new BELNETIX.clsDALCompany();

			try
			{
                blnSuccess = clsDALCompany.DeleteByFKLUBACSFileFormat(vintFK);	
			}
			catch (SqlException Ex)
			{
				blnSuccess = false;                    
				throw (Ex);
			}
			catch (Exception Ex)
			{
				blnSuccess = false;
				throw (Ex);
			}

			return blnSuccess;
		}

        /// <summary>
        /// DeleteRowsByFKContact
        /// Deletes all company rows for this row FK
        /// Calls DAL
        ///  to delete data from the database
        /// </summary>
        /// <param name="vintFK">The foreign key deleted</param>
        /// <returns>True if the deleted is successful</returns>
        /// <exception cref="SqlException"> SqlException is thrown if
        /// any SQL errors occur. This error must be caught</exception>
        /// <exception cref="Exception"> Exception is thrown if any 
        /// non-SQL errors occur. This error must be caught</exception>
		public bool DeleteRowsByFKContact(
            int vintFK)
		{
			bool blnSuccess = true;
            BELNETIX.clsDALCompany clsDALCompany = new BELNETIX.clsDALCompany();

			try
			{
                blnSuccess = clsDALCompany.DeleteByFKContact(vintFK);	
			}
			catch (SqlException Ex)
			{
				blnSuccess = false;                    
				throw (Ex);
			}
			catch (Exception Ex)
			{
				blnSuccess = false;
				throw (Ex);
			}

			return blnSuccess;
		}

        /// <summary>
        /// DeleteRowsByFKPayslipReport
        /// Deletes all company rows for this row FK
        /// Calls DAL
        ///  to delete data from the database
        /// </summary>
        /// <param name="vintFK">The foreign key deleted</param>
        /// <returns>True if the deleted is successful</returns>
        /// <exception cref="SqlException"> SqlException is thrown if
        /// any SQL errors occur. This error must be caught</exception>
        /// <exception cref="Exception"> Exception is thrown if any 
        /// non-SQL errors occur. This error must be caught</exception>
		public bool DeleteRowsByFKPayslipReport(
            int vintFK)
		{
			bool blnSuccess = true;
            BELNETIX.clsDALCompany clsDALCompany = new BELNETIX.clsDALCompany();

			try
			{
                blnSuccess = clsDALCompany.DeleteByFKPayslipReport(vintFK);	
			}
			catch (SqlException Ex)
			{
				blnSuccess = false;                    
				throw (Ex);
			}
			catch (Exception Ex)
			{
				blnSuccess = false;
				throw (Ex);
			}

			return blnSuccess;
		}

        /// <summary>
        /// DeleteRowsByFKTaxDistrict
        /// Deletes all company rows for this row FK
        /// Calls DAL
        ///  to delete data from the database
        /// </summary>
        /// <param name="vintFK">The foreign key deleted</param>
        /// <returns>True if the deleted is successful</returns>
        /// <exception cref="SqlException"> SqlException is thrown if
        /// any SQL errors occur. This error must be caught</exception>
        /// <exception cref="Exception"> Exception is thrown if any 
        /// non-SQL errors occur. This error must be caught</exception>
		public bool DeleteRowsByFKTaxDistrict(
            int vintFK)
		{
			bool blnSuccess = true;
            BELNETIX.clsDALCompany clsDALCompany = new BELNETIX.clsDALCompany();

			try
			{
                blnSuccess = clsDALCompany.DeleteByFKTaxDistrict(vintFK);	
			}
			catch (SqlException Ex)
			{
				blnSuccess = false;                    
				throw (Ex);
			}
			catch (Exception Ex)
			{
				blnSuccess = false;
				throw (Ex);
			}

			return blnSuccess;
		}

        /// <summary>
        /// DeleteRowsByFKSection
        /// Deletes all company rows for this row FK
        /// Calls DAL
        ///  to delete data from the database
        /// </summary>
        /// <param name="vintFK">The foreign key deleted</param>
        /// <returns>True if the deleted is successful</returns>
        /// <exception cref="SqlException"> SqlException is thrown if
        /// any SQL errors occur. This error must be caught</exception>
        /// <exception cref="Exception"> Exception is thrown if any 
        /// non-SQL errors occur. This error must be caught</exception>
		public bool DeleteRowsByFKSection(
            int vintFK)
		{
			bool blnSuccess = true;
            BELNETIX.clsDALCompany clsDALCompany = new BELNETIX.clsDALCompany();

			try
			{
                blnSuccess = clsDALCompany.DeleteByFKSection(vintFK);	
			}
			catch (SqlException Ex)
			{
				blnSuccess = false;                    
				throw (Ex);
			}
			catch (Exception Ex)
			{
				blnSuccess = false;
				throw (Ex);
			}

			return blnSuccess;
		}

        /// <summary>
        /// DeleteRowsByFKCompanyExtension
        /// Deletes all company rows for this row FK
        /// Calls DAL
        ///  to delete data from the database
        /// </summary>
        /// <param name="vintFK">The foreign key deleted</param>
        /// <returns>True if the deleted is successful</returns>
        /// <exception cref="SqlException"> SqlException is thrown if
        /// any SQL errors occur. This error must be caught</exception>
        /// <exception cref="Exception"> Exception is thrown if any 
        /// non-SQL errors occur. This error must be caught</exception>
		public bool DeleteRowsByFKCompanyExtension(
            int vintFK)
		{
			bool blnSuccess = true;
            BELNETIX.clsDALCompany clsDALCompany = new BELNETIX.clsDALCompany();

			try
			{
                blnSuccess = clsDALCompany.DeleteByFKCompanyExtension(vintFK);	
			}
			catch (SqlException Ex)
			{
				blnSuccess = false;                    
				throw (Ex);
			}
			catch (Exception Ex)
			{
				blnSuccess = false;
				throw (Ex);
			}

			return blnSuccess;
		}

        /// <summary>
        /// DeleteRowsByFKRTILog
        /// Deletes all company rows for this row FK
        /// Calls DAL
        ///  to delete data from the database
        /// </summary>
        /// <param name="vintFK">The foreign key deleted</param>
        /// <returns>True if the deleted is successful</returns>
        /// <exception cref="SqlException"> SqlException is thrown if
        /// any SQL errors occur. This error must be caught</exception>
        /// <exception cref="Exception"> Exception is thrown if any 
        /// non-SQL errors occur. This error must be caught</exception>
		public bool DeleteRowsByFKRTILog(
            int vintFK)
		{
			bool blnSuccess = true;
            BELNETIX.clsDALCompany clsDALCompany = new BELNETIX.clsDALCompany();

			try
			{
                blnSuccess = clsDALCompany.DeleteByFKRTILog(vintFK);	
			}
			catch (SqlException Ex)
			{
				blnSuccess = false;                    
				throw (Ex);
			}
			catch (Exception Ex)
			{
				blnSuccess = false;
				throw (Ex);
			}

			return blnSuccess;
		}

        /// <summary>
        /// DeleteRowsByFKLUPaymentMethod
        /// Deletes all company rows for this row FK
        /// Calls DAL
        ///  to delete data from the database
        /// </summary>
        /// <param name="vintFK">The foreign key deleted</param>
        /// <returns>True if the deleted is successful</returns>
        /// <exception cref="SqlException"> SqlException is thrown if
        /// any SQL errors occur. This error must be caught</exception>
        /// <exception cref="Exception"> Exception is thrown if any 
        /// non-SQL errors occur. This error must be caught</exception>
		public bool DeleteRowsByFKLUPaymentMethod(
            int vintFK)
		{
			bool blnSuccess = true;
            BELNETIX.clsDALCompany clsDALCompany = new BELNETIX.clsDALCompany();

			try
			{
                blnSuccess = clsDALCompany.DeleteByFKLUPaymentMethod(vintFK);	
			}
			catch (SqlException Ex)
			{
				blnSuccess = false;                    
				throw (Ex);
			}
			catch (Exception Ex)
			{
				blnSuccess = false;
				throw (Ex);
			}

			return blnSuccess;
		}

        /// <summary>
        /// DeleteRowsByFKLUPensionSchemeType
        /// Deletes all company rows for this row FK
        /// Calls DAL
        ///  to delete data from the database
        /// </summary>
        /// <param name="vintFK">The foreign key deleted</param>
        /// <returns>True if the deleted is successful</returns>
        /// <exception cref="SqlException"> SqlException is thrown if
        /// any SQL errors occur. This error must be caught</exception>
        /// <exception cref="Exception"> Exception is thrown if any 
        /// non-SQL errors occur. This error must be caught</exception>
		public bool DeleteRowsByFKLUPensionSchemeType(
            int vintFK)
		{
			bool blnSuccess = true;
            BELNETIX.clsDALCompany clsDALCompany = new BELNETIX.clsDALCompany();

			try
			{
                blnSuccess = clsDALCompany.DeleteByFKLUPensionSchemeType(vintFK);	
			}
			catch (SqlException Ex)
			{
				blnSuccess = false;                    
				throw (Ex);
			}
			catch (Exception Ex)
			{
				blnSuccess = false;
				throw (Ex);
			}

			return blnSuccess;
		}

        /// <summary>
        /// DeleteRowsByFKLUNICode
        /// Deletes all company rows for this row FK
        /// Calls DAL
        ///  to delete data from the database
        /// </summary>
        /// <param name="vintFK">The foreign key deleted</param>
        /// <returns>True if the deleted is successful</returns>
        /// <exception cref="SqlException"> SqlException is thrown if
        /// any SQL errors occur. This error must be caught</exception>
        /// <exception cref="Exception"> Exception is thrown if any 
        /// non-SQL errors occur. This error must be caught</exception>
		public bool DeleteRowsByFKLUNICode(
            int vintFK)
		{
			bool blnSuccess = true;
            BELNETIX.clsDALCompany clsDALCompany = new BELNETIX.clsDALCompany();

			try
			{
                blnSuccess = clsDALCompany.DeleteByFKLUNICode(vintFK);	
			}
			catch (SqlException Ex)
			{
				blnSuccess = false;                    
				throw (Ex);
			}
			catch (Exception Ex)
			{
				blnSuccess = false;
				throw (Ex);
			}

			return blnSuccess;
		}

        /// <summary>
        /// DeleteRowsByFKPensionFund
        /// Deletes all company rows for this row FK
        /// Calls DAL
        ///  to delete data from the database
        /// </summary>
        /// <param name="vintFK">The foreign key deleted</param>
        /// <returns>True if the deleted is successful</returns>
        /// <exception cref="SqlException"> SqlException is thrown if
        /// any SQL errors occur. This error must be caught</exception>
        /// <exception cref="Exception"> Exception is thrown if any 
        /// non-SQL errors occur. This error must be caught</exception>
		public bool DeleteRowsByFKPensionFund(
            int vintFK)
		{
			bool blnSuccess = true;
            BELNETIX.clsDALCompany clsDALCompany = new BELNETIX.clsDALCompany();

			try
			{
                blnSuccess = clsDALCompany.DeleteByFKPensionFund(vintFK);	
			}
			catch (SqlException Ex)
			{
				blnSuccess = false;                    
				throw (Ex);
			}
			catch (Exception Ex)
			{
				blnSuccess = false;
				throw (Ex);
			}

			return blnSuccess;
		}

        /// <summary>
        /// DeleteRowsByFKContactBureau
        /// Deletes all company rows for this row FK
        /// Calls DAL
        ///  to delete data from the database
        /// </summary>
        /// <param name="vintFK">The foreign key deleted</param>
        /// <returns>True if the deleted is successful</returns>
        /// <exception cref="SqlException"> SqlException is thrown if
        /// any SQL errors occur. This error must be caught</exception>
        /// <exception cref="Exception"> Exception is thrown if any 
        /// non-SQL errors occur. This error must be caught</exception>
		public bool DeleteRowsByFKContactBureau(
            int vintFK)
		{
			bool blnSuccess = true;
            BELNETIX.clsDALCompany clsDALCompany = new BELNETIX.clsDALCompany();

			try
			{
                blnSuccess = clsDALCompany.DeleteByFKContactBureau(vintFK);	
			}
			catch (SqlException Ex)
			{
				blnSuccess = false;                    
				throw (Ex);
			}
			catch (Exception Ex)
			{
				blnSuccess = false;
				throw (Ex);
			}

			return blnSuccess;
		}

        /// <summary>
        /// DeleteRowsByFKAdditionDeductionForiegnTax
        /// Deletes all company rows for this row FK
        /// Calls DAL
        ///  to delete data from the database
        /// </summary>
        /// <param name="vintFK">The foreign key deleted</param>
        /// <returns>True if the deleted is successful</returns>
        /// <exception cref="SqlException"> SqlException is thrown if
        /// any SQL errors occur. This error must be caught</exception>
        /// <exception cref="Exception"> Exception is thrown if any 
        /// non-SQL errors occur. This error must be caught</exception>
		public bool DeleteRowsByFKAdditionDeductionForiegnTax(
            int vintFK)
		{
			bool blnSuccess = true;
            BELNETIX.clsDALCompany clsDALCompany = new BELNETIX.clsDALCompany();

			try
			{
                blnSuccess = clsDALCompany.DeleteByFKAdditionDeductionForiegnTax(vintFK);	
			}
			catch (SqlException Ex)
			{
				blnSuccess = false;                    
				throw (Ex);
			}
			catch (Exception Ex)
			{
				blnSuccess = false;
				throw (Ex);
			}

			return blnSuccess;
		}

        /// <summary>
        /// DeleteRowsByFKAEPensionSchemeType
        /// Deletes all company rows for this row FK
        /// Calls DAL
        ///  to delete data from the database
        /// </summary>
        /// <param name="vintFK">The foreign key deleted</param>
        /// <returns>True if the deleted is successful</returns>
        /// <exception cref="SqlException"> SqlException is thrown if
        /// any SQL errors occur. This error must be caught</exception>
        /// <exception cref="Exception"> Exception is thrown if any 
        /// non-SQL errors occur. This error must be caught</exception>
		public bool DeleteRowsByFKAEPensionSchemeType(
            int vintFK)
		{
			bool blnSuccess = true;
            BELNETIX.clsDALCompany clsDALCompany = new BELNETIX.clsDALCompany();

			try
			{
                blnSuccess = clsDALCompany.DeleteByFKAEPensionSchemeType(vintFK);	
			}
			catch (SqlException Ex)
			{
				blnSuccess = false;                    
				throw (Ex);
			}
			catch (Exception Ex)
			{
				blnSuccess = false;
				throw (Ex);
			}

			return blnSuccess;
		}

        /// <summary>
        /// DeleteRowsByFKBankAccountHMRC
        /// Deletes all company rows for this row FK
        /// Calls DAL
        ///  to delete data from the database
        /// </summary>
        /// <param name="vintFK">The foreign key deleted</param>
        /// <returns>True if the deleted is successful</returns>
        /// <exception cref="SqlException"> SqlException is thrown if
        /// any SQL errors occur. This error must be caught</exception>
        /// <exception cref="Exception"> Exception is thrown if any 
        /// non-SQL errors occur. This error must be caught</exception>
		public bool DeleteRowsByFKBankAccountHMRC(
            int vintFK)
		{
			bool blnSuccess = true;
            BELNETIX.clsDALCompany clsDALCompany = new BELNETIX.clsDALCompany();

			try
			{
                blnSuccess = clsDALCompany.DeleteByFKBankAccountHMRC(vintFK);	
			}
			catch (SqlException Ex)
			{
				blnSuccess = false;                    
				throw (Ex);
			}
			catch (Exception Ex)
			{
				blnSuccess = false;
				throw (Ex);
			}

			return blnSuccess;
		}
        #endregion
	}
}
