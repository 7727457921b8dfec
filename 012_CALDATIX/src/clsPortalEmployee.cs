/*
 * Moves employee records from the portal view into the payroll employee table, and offers several
 * filtered reads of that view. Each read method creates a clsDALPortalEmployee, passes the
 * caller's typed table by ref for it to fill, and returns that call's bool. SavePortalEmployee
 * opens one connection and one transaction, then chooses a path from the portal row's
 * lngPKEmployee: either update the payroll row it loads, or build a new row. On both paths
 * TransferPortalEmployeeValuesToEmployee copies the values across, and clsEmployee.SaveRow writes
 * the row. For a new employee, SetDefaultsForNewEmployee has to run before the transfer, and
 * SavePortalEmployeeRelatedTables runs on the same transaction before the commit. The class
 * declares no fields, so no state is kept between calls.
 */
using System;
using System.Data.SqlClient;
using System.Data.OleDb;

using BELNETIX;
using Newtonsoft.Json.Linq;
using CALLENEX;
using System.Collections.Generic;
using System.Windows.Forms;
using Newtonsoft.Json;

namespace CALDATIX
{
    /// <summary>
    /// Each method builds the data-access or employee objects it needs inside the call. The class
    /// therefore holds nothing of its own, and one instance can be reused for repeated calls.
    /// </summary>
    public class clsPortalEmployee
    {

        #region Portal Emplyee
        /// <summary>
        /// Fills rdtPortalEmployee with the portal view row keyed by vintPK, using
        /// clsDALPortalEmployee.SelectRow. The caller reads the row from the table it passed by
        /// ref; the bool only reports what SelectRow returned.
        /// </summary>
        public bool GetPortalEmployeeRow(int vintPK, ref dstxPortalEmployee.vwPortalEmployeeDataTable rdtPortalEmployee)
        {
            bool retValue = true;
            clsDALPortalEmployee infoClient = new clsDALPortalEmployee();

            try
            {
                // SelectRow receives both the key and the caller's table. Whether an unknown key
                // gives false or an empty table is decided inside the DAL.
                retValue = infoClient.SelectRow(vintPK, ref rdtPortalEmployee);

            }
            catch (System.Data.SqlClient.SqlException)
            {
                retValue = false;
                // The bare throw rethrows the original exception with its stack, so a SQL or other
                // failure reaches the caller as an exception rather than as a false result.
                throw;
            }
            catch (System.Exception)
            {
                retValue = false;
                throw;
            }

            return retValue;
        }
        /// <summary>
        /// Reads every row of the portal view through SelectRows, with no filter argument. What the
        /// table holds afterwards, including for an empty view, is decided by the DAL.
        /// </summary>
        public bool GetPortalEmployeeRows(ref dstxPortalEmployee.vwPortalEmployeeDataTable rdtPortalEmployee)
        {
            bool retValue = true;
            clsDALPortalEmployee infoClient = new clsDALPortalEmployee();

            try
            {
                // The DAL's bool becomes this method's result unchanged. Any rows already in the
                // table before the call are handled by the DAL, not here.
                retValue = infoClient.SelectRows(ref rdtPortalEmployee);

            }
            catch (System.Data.SqlClient.SqlException)
            {
                retValue = false;
                throw;
            }
            catch (System.Exception)
            {
                retValue = false;
                throw;
            }

            return retValue;
        }

        /// <summary>
        /// Copies each portal column onto the payroll employee row. A null portal column becomes a
        /// fixed default: 0 for numeric keys and amounts, "" for text, false for flags, and
        /// clsDefaultColumnValues.dtm_DEFAULT_VALUE for dates; only a null tax code leaves the
        /// row's own. This way no typed property is read while it holds DBNull. Typed DataSet
        /// getters throw on null, so the IsNull check has to come before each read. The method only
        /// fills the row in memory and writes nothing to the database.
        /// </summary>
        public bool TransferPortalEmployeeValuesToEmployee(ref dstxPortalEmployee.vwPortalEmployeeRow rdrEmployeePortal, ref dstEmployee.tblEmployeeRow rdrEmployee)
        {
            // Only the catch blocks set this to false, and both of them rethrow. So whenever the
            // method returns normally it returns true, and callers learn of failures only through
            // exceptions.
            bool retValue = true;

            try
            {
                #region Transfer Values

                // Each column is tested and assigned on its own, and no block reads another target
                // column. Blocks can therefore be reordered, added or removed one at a time. A new
                // column needs the same IsNull-then-read pair, and its string name must match a
                // column the view has, because IsNull throws for an unknown name.
                if (rdrEmployeePortal.IsNull("lngFKCompany"))
                {
                    // Because null maps to 0, a payroll key column holding 0 may come from either
                    // a portal 0 or a portal null. Code reading these keys later cannot tell the
                    // two apart.
                    rdrEmployee.lngFKCompany = 0;
                }
                else
                {
                    rdrEmployee.lngFKCompany = rdrEmployeePortal.lngFKCompany;
                }
                if (rdrEmployeePortal.IsNull("lngFKBankAccount"))
                {
                    rdrEmployee.lngFKBankAccount = 0;
                }
                else
                {
                    rdrEmployee.lngFKBankAccount = rdrEmployeePortal.lngFKBankAccount;
                }
                if (rdrEmployeePortal.IsNull("lngFKDivision"))
                {
                    rdrEmployee.lngFKDivision = 0;
                }
                else
                {
                    rdrEmployee.lngFKDivision = rdrEmployeePortal.lngFKDivision;
                }
                if (rdrEmployeePortal.IsNull("lngFKDepartment"))
                {
                    rdrEmployee.lngFKDepartment = 0;
                }
                else
                {
                    rdrEmployee.lngFKDepartment = rdrEmployeePortal.lngFKDepartment;
                }
                if (rdrEmployeePortal.IsNull("lngFKLocation"))
                {
                    rdrEmployee.lngFKLocation = 0;
                }
                else
                {
                    rdrEmployee.lngFKLocation = rdrEmployeePortal.lngFKLocation;
                }
                if (rdrEmployeePortal.IsNull("lngFKLUTitle"))
                {
                    rdrEmployee.lngFKLUTitle = 0;
                }
                else
                {
                    rdrEmployee.lngFKLUTitle = rdrEmployeePortal.lngFKLUTitle;
                }
                if (rdrEmployeePortal.IsNull("lngFKLUNICode"))
                {
                    rdrEmployee.lngFKLUNICode = 0;
                }
                else
                {
                    rdrEmployee.lngFKLUNICode = rdrEmployeePortal.lngFKLUNICode;
                }
                if (rdrEmployeePortal.IsNull("lngFKLUPayrollStatus"))
                {
                    rdrEmployee.lngFKLUPayrollStatus = 0;
                }
                else
                {
                    rdrEmployee.lngFKLUPayrollStatus = rdrEmployeePortal.lngFKLUPayrollStatus;
                }
                if (rdrEmployeePortal.IsNull("lngFKLUPaymentMethod"))
                {
                    rdrEmployee.lngFKLUPaymentMethod = 0;
                }
                else
                {
                    rdrEmployee.lngFKLUPaymentMethod = rdrEmployeePortal.lngFKLUPaymentMethod;
                }
                if (rdrEmployeePortal.IsNull("strStaffNo"))
                {
                    rdrEmployee.strStaffNo = "";
                }
                else
                {
                    rdrEmployee.strStaffNo = rdrEmployeePortal.strStaffNo;
                }
                if (rdrEmployeePortal.IsNull("strSurname"))
                {
                    rdrEmployee.strSurname = "";
                }
                else
                {
                    rdrEmployee.strSurname = rdrEmployeePortal.strSurname;
                }
                if (rdrEmployeePortal.IsNull("strForenames"))
                {
                    rdrEmployee.strForenames = "";
                }
                else
                {
                    rdrEmployee.strForenames = rdrEmployeePortal.strForenames;
                }
                // lngGender and lngMaritalStatus are plain integer codes copied as they are. A
                // null becomes 0, which is then indistinguishable from a portal value of 0.
                if (rdrEmployeePortal.IsNull("lngGender"))
                {
                    rdrEmployee.lngGender = 0;
                }
                else
                {
                    rdrEmployee.lngGender = rdrEmployeePortal.lngGender;
                }
                if (rdrEmployeePortal.IsNull("strEmailAddress"))
                {
                    rdrEmployee.strEmailAddress = "";
                }
                else
                {
                    rdrEmployee.strEmailAddress = rdrEmployeePortal.strEmailAddress;
                }
                if (rdrEmployeePortal.IsNull("strAddress1"))
                {
                    rdrEmployee.strAddress1 = "";
                }
                else
                {
                    rdrEmployee.strAddress1 = rdrEmployeePortal.strAddress1;
                }
                if (rdrEmployeePortal.IsNull("strAddress2"))
                {
                    rdrEmployee.strAddress2 = "";
                }
                else
                {
                    rdrEmployee.strAddress2 = rdrEmployeePortal.strAddress2;
                }
                if (rdrEmployeePortal.IsNull("strAddress3"))
                {
                    rdrEmployee.strAddress3 = "";
                }
                else
                {
                    rdrEmployee.strAddress3 = rdrEmployeePortal.strAddress3;
                }
                if (rdrEmployeePortal.IsNull("strAddress4"))
                {
                    rdrEmployee.strAddress4 = "";
                }
                else
                {
                    rdrEmployee.strAddress4 = rdrEmployeePortal.strAddress4;
                }
                if (rdrEmployeePortal.IsNull("strPostcode"))
                {
                    rdrEmployee.strPostcode = "";
                }
                else
                {
                    rdrEmployee.strPostcode = rdrEmployeePortal.strPostcode;
                }
                if (rdrEmployeePortal.IsNull("strPhoneNumber"))
                {
                    rdrEmployee.strPhoneNumber = "";
                }
                else
                {
                    rdrEmployee.strPhoneNumber = rdrEmployeePortal.strPhoneNumber;
                }
                if (rdrEmployeePortal.IsNull("lngMaritalStatus"))
                {
                    rdrEmployee.lngMaritalStatus = 0;
                }
                else
                {
                    rdrEmployee.lngMaritalStatus = rdrEmployeePortal.lngMaritalStatus;
                }
                // For example, a null portal dtmDOB gives the payroll row
                // clsDefaultColumnValues.dtm_DEFAULT_VALUE, never DBNull. Later reads of
                // rdrEmployee.dtmDOB return a date instead of throwing, and "no date" can only be
                // detected by comparing against that constant.
                if (rdrEmployeePortal.IsNull("dtmDOB"))
                {
                    rdrEmployee.dtmDOB = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rdrEmployee.dtmDOB = rdrEmployeePortal.dtmDOB;
                }
                if (rdrEmployeePortal.IsNull("dtmJoinDate"))
                {
                    rdrEmployee.dtmJoinDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rdrEmployee.dtmJoinDate = rdrEmployeePortal.dtmJoinDate;
                }
                if (rdrEmployeePortal.IsNull("dtmLeaveDate"))
                {
                    rdrEmployee.dtmLeaveDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rdrEmployee.dtmLeaveDate = rdrEmployeePortal.dtmLeaveDate;
                }
                // blnDirector and dtmDirectorDate are copied independently. A null flag with a set
                // date yields false together with the portal date; nothing here ties one to the
                // other.
                if (rdrEmployeePortal.IsNull("blnDirector"))
                {
                    rdrEmployee.blnDirector = false;
                }
                else
                {
                    rdrEmployee.blnDirector = rdrEmployeePortal.blnDirector;
                }
                if (rdrEmployeePortal.IsNull("dtmDirectorDate"))
                {
                    rdrEmployee.dtmDirectorDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rdrEmployee.dtmDirectorDate = rdrEmployeePortal.dtmDirectorDate;
                }
                if (rdrEmployeePortal.IsNull("blnApplyDirectorNIRules"))
                {
                    rdrEmployee.blnApplyDirectorNIRules = false;
                }
                else
                {
                    rdrEmployee.blnApplyDirectorNIRules = rdrEmployeePortal.blnApplyDirectorNIRules;
                }
                // A portal with no tax code leaves the row's own: the stored one, or a new
                // starter's default.
                if (!rdrEmployeePortal.IsNull("strCurTaxCode"))
                {
                    rdrEmployee.strCurTaxCode = rdrEmployeePortal.strCurTaxCode;
                }
                if (rdrEmployeePortal.IsNull("blnCumulativeTaxBasis"))
                {
                    rdrEmployee.blnCumulativeTaxBasis = false;
                }
                else
                {
                    rdrEmployee.blnCumulativeTaxBasis = rdrEmployeePortal.blnCumulativeTaxBasis;
                }
                if (rdrEmployeePortal.IsNull("strNINumber"))
                {
                    rdrEmployee.strNINumber = "";
                }
                else
                {
                    rdrEmployee.strNINumber = rdrEmployeePortal.strNINumber;
                }
                // Pay amounts and rates pass through without rounding or range checks. Zero or
                // negative portal values arrive on the payroll row exactly as the portal holds
                // them.
                if (rdrEmployeePortal.IsNull("dblPayRate"))
                {
                    rdrEmployee.dblPayRate = 0;
                }
                else
                {
                    rdrEmployee.dblPayRate = rdrEmployeePortal.dblPayRate;
                }
                if (rdrEmployeePortal.IsNull("blnSalaried"))
                {
                    rdrEmployee.blnSalaried = false;
                }
                else
                {
                    rdrEmployee.blnSalaried = rdrEmployeePortal.blnSalaried;
                }
                if (rdrEmployeePortal.IsNull("dtmPayDate"))
                {
                    rdrEmployee.dtmPayDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rdrEmployee.dtmPayDate = rdrEmployeePortal.dtmPayDate;
                }
                if (rdrEmployeePortal.IsNull("dblStdHours"))
                {
                    rdrEmployee.dblStdHours = 0;
                }
                else
                {
                    rdrEmployee.dblStdHours = rdrEmployeePortal.dblStdHours;
                }
                if (rdrEmployeePortal.IsNull("blnStudentLoan"))
                {
                    rdrEmployee.blnStudentLoan = false;
                }
                else
                {
                    rdrEmployee.blnStudentLoan = rdrEmployeePortal.blnStudentLoan;
                }
                if (rdrEmployeePortal.IsNull("blnHolidayHours"))
                {
                    rdrEmployee.blnHolidayHours = false;
                }
                else
                {
                    rdrEmployee.blnHolidayHours = rdrEmployeePortal.blnHolidayHours;
                }
                if (rdrEmployeePortal.IsNull("dblHolsAllowance"))
                {
                    rdrEmployee.dblHolsAllowance = 0;
                }
                else
                {
                    rdrEmployee.dblHolsAllowance = rdrEmployeePortal.dblHolsAllowance;
                }
                if (rdrEmployeePortal.IsNull("dblHolsTaken"))
                {
                    rdrEmployee.dblHolsTaken = 0;
                }
                else
                {
                    rdrEmployee.dblHolsTaken = rdrEmployeePortal.dblHolsTaken;
                }
                // The two P45 amounts are copied separately. A null in one and a value in the
                // other gives 0 plus that value; they are not treated as a pair.
                if (rdrEmployeePortal.IsNull("dblP45GP"))
                {
                    rdrEmployee.dblP45GP = 0;
                }
                else
                {
                    rdrEmployee.dblP45GP = rdrEmployeePortal.dblP45GP;
                }
                if (rdrEmployeePortal.IsNull("dblP45Tax"))
                {
                    rdrEmployee.dblP45Tax = 0;
                }
                else
                {
                    rdrEmployee.dblP45Tax = rdrEmployeePortal.dblP45Tax;
                }
                if (rdrEmployeePortal.IsNull("dblSalary"))
                {
                    rdrEmployee.dblSalary = 0;
                }
                else
                {
                    rdrEmployee.dblSalary = rdrEmployeePortal.dblSalary;
                }
                if (rdrEmployeePortal.IsNull("strIRPRNumber"))
                {
                    rdrEmployee.strIRPRNumber = "";
                }
                else
                {
                    rdrEmployee.strIRPRNumber = rdrEmployeePortal.strIRPRNumber;
                }
                if (rdrEmployeePortal.IsNull("lngFKLUPayFrequency"))
                {
                    rdrEmployee.lngFKLUPayFrequency = 0;
                }
                else
                {
                    rdrEmployee.lngFKLUPayFrequency = rdrEmployeePortal.lngFKLUPayFrequency;
                }
                // The UTR columns are numeric here, so a null becomes 0. The text reference
                // columns beside them, such as strCompanyRegistrationNumber, become "" instead.
                if (rdrEmployeePortal.IsNull("dblSubContractorUTR"))
                {
                    rdrEmployee.dblSubContractorUTR = 0;
                }
                else
                {
                    rdrEmployee.dblSubContractorUTR = rdrEmployeePortal.dblSubContractorUTR;
                }
                if (rdrEmployeePortal.IsNull("strTradingName"))
                {
                    rdrEmployee.strTradingName = "";
                }
                else
                {
                    rdrEmployee.strTradingName = rdrEmployeePortal.strTradingName;
                }
                if (rdrEmployeePortal.IsNull("strCompanyRegistrationNumber"))
                {
                    rdrEmployee.strCompanyRegistrationNumber = "";
                }
                else
                {
                    rdrEmployee.strCompanyRegistrationNumber = rdrEmployeePortal.strCompanyRegistrationNumber;
                }
                if (rdrEmployeePortal.IsNull("strSubcontractorVerificationNumber"))
                {
                    rdrEmployee.strSubcontractorVerificationNumber = "";
                }
                else
                {
                    rdrEmployee.strSubcontractorVerificationNumber = rdrEmployeePortal.strSubcontractorVerificationNumber;
                }
                if (rdrEmployeePortal.IsNull("lngTaxTreatment"))
                {
                    rdrEmployee.lngTaxTreatment = 0;
                }
                else
                {
                    rdrEmployee.lngTaxTreatment = rdrEmployeePortal.lngTaxTreatment;
                }
                if (rdrEmployeePortal.IsNull("strCISCorrelationID"))
                {
                    rdrEmployee.strCISCorrelationID = "";
                }
                else
                {
                    rdrEmployee.strCISCorrelationID = rdrEmployeePortal.strCISCorrelationID;
                }
                if (rdrEmployeePortal.IsNull("strCISStatus"))
                {
                    rdrEmployee.strCISStatus = "";
                }
                else
                {
                    rdrEmployee.strCISStatus = rdrEmployeePortal.strCISStatus;
                }
                if (rdrEmployeePortal.IsNull("strCISError"))
                {
                    rdrEmployee.strCISError = "";
                }
                else
                {
                    rdrEmployee.strCISError = rdrEmployeePortal.strCISError;
                }
                if (rdrEmployeePortal.IsNull("lngBusinessType"))
                {
                    rdrEmployee.lngBusinessType = 0;
                }
                else
                {
                    rdrEmployee.lngBusinessType = rdrEmployeePortal.lngBusinessType;
                }
                if (rdrEmployeePortal.IsNull("dblPartnershipUTR"))
                {
                    rdrEmployee.dblPartnershipUTR = 0;
                }
                else
                {
                    rdrEmployee.dblPartnershipUTR = rdrEmployeePortal.dblPartnershipUTR;
                }
                if (rdrEmployeePortal.IsNull("strPartnershipName"))
                {
                    rdrEmployee.strPartnershipName = "";
                }
                else
                {
                    rdrEmployee.strPartnershipName = rdrEmployeePortal.strPartnershipName;
                }
                // blnSubcontractor follows the same null-to-false rule. The subcontractor and
                // partnership columns above are copied whatever this flag holds, so a false flag
                // does not clear them.
                if (rdrEmployeePortal.IsNull("blnSubcontractor"))
                {
                    rdrEmployee.blnSubcontractor = false;
                }
                else
                {
                    rdrEmployee.blnSubcontractor = rdrEmployeePortal.blnSubcontractor;
                }
                if (rdrEmployeePortal.IsNull("strHRVerificatioNo"))
                {
                    rdrEmployee.strHRVerificatioNo = "";
                }
                else
                {
                    rdrEmployee.strHRVerificatioNo = rdrEmployeePortal.strHRVerificatioNo;
                }
                if (rdrEmployeePortal.IsNull("strPhoneNumber2"))
                {
                    rdrEmployee.strPhoneNumber2 = "";
                }
                else
                {
                    rdrEmployee.strPhoneNumber2 = rdrEmployeePortal.strPhoneNumber2;
                }
                if (rdrEmployeePortal.IsNull("strPassportNo"))
                {
                    rdrEmployee.strPassportNo = "";
                }
                else
                {
                    rdrEmployee.strPassportNo = rdrEmployeePortal.strPassportNo;
                }
                if (rdrEmployeePortal.IsNull("strForeignCountry"))
                {
                    rdrEmployee.strForeignCountry = "";
                }
                else
                {
                    rdrEmployee.strForeignCountry = rdrEmployeePortal.strForeignCountry;
                }
                if (rdrEmployeePortal.IsNull("blnIrregularPayment"))
                {
                    rdrEmployee.blnIrregularPayment = false;
                }
                else
                {
                    rdrEmployee.blnIrregularPayment = rdrEmployeePortal.blnIrregularPayment;
                }
                if (rdrEmployeePortal.IsNull("strNormalHoursWorked"))
                {
                    rdrEmployee.strNormalHoursWorked = "";
                }
                else
                {
                    rdrEmployee.strNormalHoursWorked = rdrEmployeePortal.strNormalHoursWorked;
                }
                if (rdrEmployeePortal.IsNull("dtmWorkerPostponeDate"))
                {
                    rdrEmployee.dtmWorkerPostponeDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rdrEmployee.dtmWorkerPostponeDate = rdrEmployeePortal.dtmWorkerPostponeDate;
                }
                if (rdrEmployeePortal.IsNull("dtmJobholderOptOut"))
                {
                    rdrEmployee.dtmJobholderOptOut = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rdrEmployee.dtmJobholderOptOut = rdrEmployeePortal.dtmJobholderOptOut;
                }
                if (rdrEmployeePortal.IsNull("dtmOptInEnrolment"))
                {
                    rdrEmployee.dtmOptInEnrolment = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rdrEmployee.dtmOptInEnrolment = rdrEmployeePortal.dtmOptInEnrolment;
                }
                if (rdrEmployeePortal.IsNull("lngAECategory"))
                {
                    rdrEmployee.lngAECategory = 0;
                }
                else
                {
                    rdrEmployee.lngAECategory = rdrEmployeePortal.lngAECategory;
                }
                // The pension and enrolment columns from here on are also copied independently.
                // For example, blnExludedFromAE true does not clear lngAECategory or any of the
                // enrolment dates.
                if (rdrEmployeePortal.IsNull("lngFKLUPensionSchemeType"))
                {
                    rdrEmployee.lngFKLUPensionSchemeType = 0;
                }
                else
                {
                    rdrEmployee.lngFKLUPensionSchemeType = rdrEmployeePortal.lngFKLUPensionSchemeType;
                }
                if (rdrEmployeePortal.IsNull("blnExludedFromAE"))
                {
                    rdrEmployee.blnExludedFromAE = false;
                }
                else
                {
                    rdrEmployee.blnExludedFromAE = rdrEmployeePortal.blnExludedFromAE;
                }
                if (rdrEmployeePortal.IsNull("blnEmpInQualifyingSchemePriorToStaging"))
                {
                    rdrEmployee.blnEmpInQualifyingSchemePriorToStaging = false;
                }
                else
                {
                    rdrEmployee.blnEmpInQualifyingSchemePriorToStaging = rdrEmployeePortal.blnEmpInQualifyingSchemePriorToStaging;
                }
                if (rdrEmployeePortal.IsNull("blnEJTriggeredDuringQualifyingPension"))
                {
                    rdrEmployee.blnEJTriggeredDuringQualifyingPension = false;
                }
                else
                {
                    rdrEmployee.blnEJTriggeredDuringQualifyingPension = rdrEmployeePortal.blnEJTriggeredDuringQualifyingPension;
                }
                if (rdrEmployeePortal.IsNull("dtmEmpPostponementEndDate"))
                {
                    rdrEmployee.dtmEmpPostponementEndDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rdrEmployee.dtmEmpPostponementEndDate = rdrEmployeePortal.dtmEmpPostponementEndDate;
                }
                if (rdrEmployeePortal.IsNull("dtmDateEmpLastOptedOut"))
                {
                    rdrEmployee.dtmDateEmpLastOptedOut = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rdrEmployee.dtmDateEmpLastOptedOut = rdrEmployeePortal.dtmDateEmpLastOptedOut;
                }
                if (rdrEmployeePortal.IsNull("dtmDateEmpCeasedContribs"))
                {
                    rdrEmployee.dtmDateEmpCeasedContribs = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rdrEmployee.dtmDateEmpCeasedContribs = rdrEmployeePortal.dtmDateEmpCeasedContribs;
                }
                if (rdrEmployeePortal.IsNull("blnAlreadyInQualifyingScheme"))
                {
                    rdrEmployee.blnAlreadyInQualifyingScheme = false;
                }
                else
                {
                    rdrEmployee.blnAlreadyInQualifyingScheme = rdrEmployeePortal.blnAlreadyInQualifyingScheme;
                }
                if (rdrEmployeePortal.IsNull("blnActiveAEPension"))
                {
                    rdrEmployee.blnActiveAEPension = false;
                }
                else
                {
                    rdrEmployee.blnActiveAEPension = rdrEmployeePortal.blnActiveAEPension;
                }
                if (rdrEmployeePortal.IsNull("strOptoutRef"))
                {
                    rdrEmployee.strOptoutRef = "";
                }
                else
                {
                    rdrEmployee.strOptoutRef = rdrEmployeePortal.strOptoutRef;
                }
                if (rdrEmployeePortal.IsNull("blnOldPayrollIDUnknown"))
                {
                    rdrEmployee.blnOldPayrollIDUnknown = false;
                }
                else
                {
                    rdrEmployee.blnOldPayrollIDUnknown = rdrEmployeePortal.blnOldPayrollIDUnknown;
                }
                if (rdrEmployeePortal.IsNull("dtmEJPostponementDate"))
                {
                    rdrEmployee.dtmEJPostponementDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rdrEmployee.dtmEJPostponementDate = rdrEmployeePortal.dtmEJPostponementDate;
                }
                if (rdrEmployeePortal.IsNull("blnPostponementLetterReceived"))
                {
                    rdrEmployee.blnPostponementLetterReceived = false;
                }
                else
                {
                    rdrEmployee.blnPostponementLetterReceived = rdrEmployeePortal.blnPostponementLetterReceived;
                }
                if (rdrEmployeePortal.IsNull("lngFKAEGroup"))
                {
                    rdrEmployee.lngFKAEGroup = 0;
                }
                else
                {
                    rdrEmployee.lngFKAEGroup = rdrEmployeePortal.lngFKAEGroup;
                }
                if (rdrEmployeePortal.IsNull("lngFKPaymentSource"))
                {
                    rdrEmployee.lngFKPaymentSource = 0;
                }
                else
                {
                    rdrEmployee.lngFKPaymentSource = rdrEmployeePortal.lngFKPaymentSource;
                }
                if (rdrEmployeePortal.IsNull("dtmContractualEnrolment"))
                {
                    rdrEmployee.dtmContractualEnrolment = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rdrEmployee.dtmContractualEnrolment = rdrEmployeePortal.dtmContractualEnrolment;
                }
                if (rdrEmployeePortal.IsNull("lngNOWPensionRecordType"))
                {
                    rdrEmployee.lngNOWPensionRecordType = 0;
                }
                else
                {
                    rdrEmployee.lngNOWPensionRecordType = rdrEmployeePortal.lngNOWPensionRecordType;
                }
                if (rdrEmployeePortal.IsNull("lngRetirementAge"))
                {
                    rdrEmployee.lngRetirementAge = 0;
                }
                else
                {
                    rdrEmployee.lngRetirementAge = rdrEmployeePortal.lngRetirementAge;
                }
                if (rdrEmployeePortal.IsNull("dtmAESchemeJoinDate"))
                {
                    rdrEmployee.dtmAESchemeJoinDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rdrEmployee.dtmAESchemeJoinDate = rdrEmployeePortal.dtmAESchemeJoinDate;
                }
                if (rdrEmployeePortal.IsNull("dtmAEEmployeeEligibleDate"))
                {
                    rdrEmployee.dtmAEEmployeeEligibleDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rdrEmployee.dtmAEEmployeeEligibleDate = rdrEmployeePortal.dtmAEEmployeeEligibleDate;
                }
                // dblQualifyingEarnings is taken from the portal as stored; it is not recomputed
                // from the pay columns above.
                if (rdrEmployeePortal.IsNull("dblQualifyingEarnings"))
                {
                    rdrEmployee.dblQualifyingEarnings = 0;
                }
                else
                {
                    rdrEmployee.dblQualifyingEarnings = rdrEmployeePortal.dblQualifyingEarnings;
                }
                if (rdrEmployeePortal.IsNull("dtmCategorisationDate"))
                {
                    rdrEmployee.dtmCategorisationDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rdrEmployee.dtmCategorisationDate = rdrEmployeePortal.dtmCategorisationDate;
                }
                if (rdrEmployeePortal.IsNull("strVATNumber"))
                {
                    rdrEmployee.strVATNumber = "";
                }
                else
                {
                    rdrEmployee.strVATNumber = rdrEmployeePortal.strVATNumber;
                }
                // Portal related Columns
                if (rdrEmployeePortal.IsNull("lngWPKEmployee"))
                {
                    rdrEmployee.lngWPKEmployee = 0;
                }
                else
                {
                    // This stores the portal key that SavePortalEmployee compares on the next
                    // save, so the payroll row stays linked to this portal row. A null portal key
                    // stores 0, which that comparison treats as not yet linked.
                    rdrEmployee.lngWPKEmployee = rdrEmployeePortal.lngWPKEmployee;
                }
                if (rdrEmployeePortal.IsNull("lngenmPortalRowStatus"))
                {
                    rdrEmployee.lngenmPortalRowStatus = 0;
                }
                else
                {
                    // The status is copied as a raw integer, and a null stores 0.
                    rdrEmployee.lngenmPortalRowStatus = rdrEmployeePortal.lngenmPortalRowStatus;
                }

                #endregion Transfer Values

            }
            catch (System.Data.SqlClient.SqlException)
            {
                retValue = false;
                // An exception from any assignment is rethrown to the caller. Assignments made
                // before it stay on rdrEmployee, because nothing restores the row.
                throw;
            }
            catch (System.Exception)
            {
                retValue = false;
                throw;
            }

            return retValue;
        }
        /// <summary>
        /// Save Portal Employee to the payroll Employee table
        /// - An existing employee is loaded and the portal values are transferred onto it
        /// - A new employee gets the defaults, the portal values and the foreign keys
        /// - The employee is saved in a transaction, new employees also save their related tables
        /// </summary>
        /// <param name="vdrPortalEmployee"></param>
        /// <param name="rlsBLLMessage"></param>
        /// <returns></returns>
        public bool SavePortalEmployee(dstxPortalEmployee.vwPortalEmployeeRow vdrPortalEmployee, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Ends false in four cases: a key mismatch, a missing payroll row, foreign keys not
            // set for a new row, or SaveRow failing. It ends true after a commit.
            bool retValue = true;

            clsDALEmployee infoClient = new clsDALEmployee();

            // objEmployee loads the existing row, sets the foreign keys on a new row, and performs
            // the write through its SaveRow.
            clsEmployee objEmployee = new clsEmployee();
            clsConnection objconn = new clsConnection();
            clsBLLMessage objBLLMessage;

            dstEmployee.tblEmployeeDataTable dtEmployee = new dstEmployee.tblEmployeeDataTable();
            // Both branches that go on to save replace this row: one with the loaded row, the
            // other with a fresh NewRow.
            dstEmployee.tblEmployeeRow drEmployee = (dstEmployee.tblEmployeeRow)dtEmployee.NewRow();

            // SaveRow fills lngEmployee by ref with the saved row's key. It is read only for a new
            // employee, where it becomes lngPKEmployee for the related tables.
            int lngEmployee = 0;
            string strCon = "";

            SqlTransaction rtrnEmployee = null;
            SqlConnection rcnn = null;

            int lngPKEmployee = 0;
            bool blnNewEmployee = false;

            try
            {
                // GetConnectionString fills strCon by ref. A failure here, in the SqlConnection
                // constructor or in Open happens before BeginTransaction, so the catch finds
                // rtrnEmployee still null.
                objconn.GetConnectionString(ref strCon);

                rcnn = new SqlConnection(strCon);
                SqlCommand rcmm = rcnn.CreateCommand();
                rcnn.Open();

                // From here on rcnn and rtrnEmployee are passed by ref to SaveRow and
                // SavePortalEmployeeRelatedTables, so their writes share this one transaction.
                // GetEmployeeRow is given neither, so its read runs outside the transaction.
                rtrnEmployee = rcnn.BeginTransaction();
                rcmm.Transaction = rtrnEmployee;

                // This key alone chooses the path: above 0 means update an existing payroll row,
                // while 0 or negative means insert a new one. It is read through the typed getter
                // without an IsNull check, so the column has to hold a value.
                if (vdrPortalEmployee.lngPKEmployee > 0)
                {
                    lngPKEmployee = vdrPortalEmployee.lngPKEmployee;

                    // The payroll row is loaded into dtEmployee. The following count check
                    // separates a found row from a key that no longer exists on the payroll.
                    objEmployee.GetEmployeeRow(lngPKEmployee, ref dtEmployee);

                    if (dtEmployee.Rows.Count > 0)
                    {
                        //
                        // Transfer the values from the Portal to the qPayroll Employee Object
                        //
                        drEmployee = (dstEmployee.tblEmployeeRow)dtEmployee.Rows[0];

                        // Worked case: payroll lngWPKEmployee 42 against portal 57 adds the
                        // critical message and saves nothing. Payroll 0 against portal 57 passes,
                        // because 0 means the row was never linked, and the transfer then stores
                        // 57. Equal keys also pass.
                        if (drEmployee.lngWPKEmployee != vdrPortalEmployee.lngWPKEmployee && drEmployee.lngWPKEmployee > 0)
                        {
                            rlsBLLMessage.Add(new clsBLLMessage("Error: The Portal Employee Keys do not match. ", clsEnum.enmMessageType.Critical));
                            retValue = false;

                        }
                        else
                        {
                            // Every mapped column on the loaded row but the tax code is
                            // overwritten, including with 0, "" or the default date where the
                            // portal holds null. Payroll values in those columns are not kept when
                            // the portal has nothing.
                            retValue = TransferPortalEmployeeValuesToEmployee(ref vdrPortalEmployee, ref drEmployee);
                        }
                    }
                    else
                    {
                        // retValue false skips the save block, so nothing is written for this
                        // employee; only the warning in rlsBLLMessage reports it to the caller.
                        retValue = false;
                        objBLLMessage = new clsBLLMessage();
                        objBLLMessage.MessageType = clsEnum.enmMessageType.Warning;
                        objBLLMessage.MessageDescription = vdrPortalEmployee.strForenames + " " + vdrPortalEmployee.strSurname + " exists on QPortal but has been deleted from the payroll.";
                        rlsBLLMessage.Add(objBLLMessage);
                    }

                }
                else
                {
                    // This is a new employee Save as normal

                    // Set a variable to denote that the employee is new.
                    // We will need this later on when saving the relational tables
                    //
                    blnNewEmployee = true;

                    // NewRow builds a detached row carrying the table's column defaults. It is
                    // never added to dtEmployee and is handed straight to SaveRow.
                    drEmployee = (dstEmployee.tblEmployeeRow)dtEmployee.NewRow();

                    // This function will Set the defaults for a new employee
                    SetDefaultsForNewEmployee(ref drEmployee);


                    // SetDefaultsForNewEmployee runs first, so any column that both it and the
                    // transfer write ends with the portal's value. For example, strCurTaxCode
                    // leaves the transfer as the portal tax code, or the default when the portal
                    // has none.
                    retValue = TransferPortalEmployeeValuesToEmployee(ref vdrPortalEmployee, ref drEmployee);

                    // The transfer returns true unless it throws, so after this assignment
                    // SetEmployeeForeignKeys alone decides whether the new row is saved.
                    retValue = objEmployee.SetEmployeeForeignKeys(ref drEmployee);
                    

                }

                // When retValue is false no write is issued. The transaction is neither committed
                // nor rolled back here; it ends when the finally block disposes the connection,
                // which discards uncommitted work.
                if (retValue)
                {
                    //3. Save Employee
                    //
                    if (objEmployee.SaveRow(drEmployee, ref lngEmployee, ref rlsBLLMessage, ref rcnn, ref rtrnEmployee))
                    {
                       
                        //4. Get PK
                        //
                        if (blnNewEmployee)
                        {
                            // Only a new employee takes the key that SaveRow generated. An update
                            // keeps the key read from the portal row.
                            lngPKEmployee = lngEmployee;
                            //5. Save Employee Relational Tables
                            //
                            retValue = SavePortalEmployeeRelatedTables(lngPKEmployee, ref rlsBLLMessage, ref rcnn, ref rtrnEmployee);

                        }
                        // Commit is reached only after SaveRow succeeded and, for a new employee,
                        // after the related-tables call returned without throwing.
                        rtrnEmployee.Commit();
                        retValue = true;
                      
                    }
                    else
                    {
                        // SaveRow returned false, so its insert or update is undone. Messages it
                        // added stay in rlsBLLMessage for the caller.
                        rtrnEmployee.Rollback();
                        retValue = false;
                    }
                    
                }

                // Closes the connection on the normal path. When an exception occurs, the Dispose
                // in the finally block closes it instead.
                rcnn.Close();
            }
            catch (System.Data.SqlClient.SqlException)
            {
                // A null transaction means the failure came before BeginTransaction. Only a
                // transaction that was actually begun is rolled back before the exception is
                // rethrown.
                if (rtrnEmployee != null)
                {
                    rtrnEmployee.Rollback();
                }
                retValue = false;
                throw;
            }
            catch (System.Exception)
            {
                if (rtrnEmployee != null)
                {
                    rtrnEmployee.Rollback();
                }
                retValue = false;
                throw;
            }
            finally
            {
                // Runs on every path, including a failure before rcnn was assigned, which is why
                // the null test is needed.
                if (rcnn != null)
                {
                    rcnn.Dispose();
                }
            }

            return retValue;
        }

        /// <summary>
        /// Takes the caller's open connection and transaction by ref so that any writes join the
        /// employee save. The try block holds no statements, so a call returns true without
        /// touching any table. If an exception occurs, it rolls back the caller's transaction
        /// before rethrowing.
        /// </summary>
        public bool SavePortalEmployeeRelatedTables(int vintPKEmployee, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrnEmployee)
        {

            bool retValue = true;



            try
            {


            }
            catch (System.Data.SqlClient.SqlException)
            {
                // The rollback acts on the transaction owned by SavePortalEmployee, so the
                // employee row saved earlier in that transaction is undone as well.
                rtrnEmployee.Rollback();
                retValue = false;
                throw;
            }
            catch (System.Exception)
            {
                rtrnEmployee.Rollback();
                retValue = false;
                throw;
            }
            finally
            {

            }


            return retValue;
        }

        /// <summary>
        /// Writes defaults onto a new row before the portal values are copied. blnQPayMode is not
        /// among the transferred columns, so it stays true; the tax code set here survives only
        /// when the portal tax code is null. Returns true unless an exception is rethrown.
        /// </summary>
        public bool SetDefaultsForNewEmployee(ref dstEmployee.tblEmployeeRow rdrEmployee)
        {
            bool retValue = true;

            try
            {
                rdrEmployee.blnQPayMode = true; //all new employees paid in QPayMode

                #region Set defaults for Pay Line under the weekly/monthly regime
                // We need to set the Default tax code

                rdrEmployee.strCurTaxCode = "1060L";
                #endregion Set defaults for Pay Line under the weekly/monthly regime

            }
            catch (System.Data.SqlClient.SqlException e)
            {
                throw e;
            }
            catch (System.Exception e)
            {
                throw e;
            }

            return retValue;
        }
        #endregion Portal Employee

        #region Portal Employee Upload Protal to Payroll Section / Company

        /// <summary>
        /// Get the Portal Employee rows pending upload to the payroll
        /// </summary>
        /// <param name="rdtPortalEmployee"></param>
        /// <returns></returns>
        public bool GetPortalEmployeeRowsPendingUpload(ref dstxPortalEmployee.vwPortalEmployeeDataTable rdtPortalEmployee)
        {
            bool retValue = true;
            clsDALPortalEmployee infoClient = new clsDALPortalEmployee();

            try
            {
                // The DAL's bool is returned unchanged. Each row filled is a vwPortalEmployeeRow,
                // the type SavePortalEmployee takes.
                retValue = infoClient.SelectRowsPendingUpload(ref rdtPortalEmployee);

            }
            catch (System.Data.SqlClient.SqlException)
            {
                retValue = false;
                throw;
            }
            catch (System.Exception)
            {
                retValue = false;
                throw;
            }

            return retValue;
        }

        /// <summary>
        /// Passes vlngPKCompany straight to SelectRowsByCompany without checking it, so a 0 or
        /// negative company key reaches the DAL as it is.
        /// </summary>
        public bool GetPortalEmployeeRowsByCompany(int vlngPKCompany, ref dstxPortalEmployee.vwPortalEmployeeDataTable rdtPortalEmployee)
        {
            bool retValue = true;
            clsDALPortalEmployee infoClient = new clsDALPortalEmployee();

            try
            {
                retValue = infoClient.SelectRowsByCompany(vlngPKCompany, ref rdtPortalEmployee);

            }
            catch (System.Data.SqlClient.SqlException)
            {
                retValue = false;
                throw;
            }
            catch (System.Exception)
            {
                retValue = false;
                throw;
            }

            return retValue;
        }

        /// <summary>
        /// Combines the pending-upload filter with a company key through
        /// SelectRowsPendingUploadByCompany. The key is passed unchecked, and the DAL's result is
        /// returned.
        /// </summary>
        public bool GetPortalEmployeeRowsPendingUploadByCompany(int vlngFKCompany, ref dstxPortalEmployee.vwPortalEmployeeDataTable rdtPortalEmployee)
        {
            bool retValue = true;
            clsDALPortalEmployee infoClient = new clsDALPortalEmployee();

            try
            {
                retValue = infoClient.SelectRowsPendingUploadByCompany(vlngFKCompany, ref rdtPortalEmployee);

            }
            catch (System.Data.SqlClient.SqlException)
            {
                retValue = false;
                throw;
            }
            catch (System.Exception)
            {
                retValue = false;
                throw;
            }

            return retValue;
        }

        /// <summary>
        /// Same pattern as the company variant, filtered by vlngFKSection through
        /// SelectRowsPendingUploadBySection. An empty result or a false return comes from the DAL.
        /// </summary>
        public bool GetPortalEmployeeRowsPendingUploadBySection(int vlngFKSection, ref dstxPortalEmployee.vwPortalEmployeeDataTable rdtPortalEmployee)
        {
            bool retValue = true;
            clsDALPortalEmployee infoClient = new clsDALPortalEmployee();

            try
            {
                retValue = infoClient.SelectRowsPendingUploadBySection(vlngFKSection, ref rdtPortalEmployee);

            }
            catch (System.Data.SqlClient.SqlException)
            {
                retValue = false;
                throw;
            }
            catch (System.Exception)
            {
                retValue = false;
                throw;
            }

            return retValue;
        }
        #endregion Portal Employee Upload Protal to Payroll
    }
}
