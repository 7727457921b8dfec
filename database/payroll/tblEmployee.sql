-- tblEmployee: the employee rows, with the procedures of clsDALEmployee.

CREATE TABLE [dbo].[tblEmployee](
    [lngPKEmployee] [int] IDENTITY(1,1) NOT NULL,
    [blnQualTransferToAE] [bit] NOT NULL DEFAULT 0,
    [dtmBFAlreadyPayingIntoAEScheme] [datetime] NOT NULL DEFAULT '19000101',
    [lngCurTaxAtWM] [int] NOT NULL DEFAULT 0,
    [lngCurTaxPeriodWM] [int] NOT NULL DEFAULT 0,
    [blnFPSSubmitted] [bit] NOT NULL DEFAULT 0,
    [lngLastPayStatus] [int] NOT NULL DEFAULT 0,
    [lngLastPayWM] [int] NOT NULL DEFAULT 0,
    [dtmLastPIWDate] [datetime] NOT NULL DEFAULT '19000101',
    [lngLastTaxWM] [int] NOT NULL DEFAULT 0,
    [blnLocked] [bit] NOT NULL DEFAULT 0,
    [strLockedBy] [nvarchar](255) NOT NULL DEFAULT '',
    [strNewTaxCode] [nvarchar](255) NOT NULL DEFAULT '',
    [blnNewTaxCodeTaxBasis] [bit] NOT NULL DEFAULT 0,
    [lngNoWeeksSSP] [int] NOT NULL DEFAULT 0,
    [blnP38Sdeclaration] [bit] NOT NULL DEFAULT 0,
    [strP451CorrelationID] [nvarchar](255) NOT NULL DEFAULT '',
    [strP451Status] [nvarchar](255) NOT NULL DEFAULT '',
    [dtmP45EnteredDate] [datetime] NOT NULL DEFAULT '19000101',
    [lngProRataCalculationType] [int] NOT NULL DEFAULT 0,
    [lngProRataDaysWorked] [int] NOT NULL DEFAULT 0,
    [blnProRataFirstPayment] [bit] NOT NULL DEFAULT 0,
    [dtmSLoanStopDate] [datetime] NOT NULL DEFAULT '19000101',
    [dtmSSPStartDate] [datetime] NOT NULL DEFAULT '19000101',
    [lngStartPayWM] [int] NOT NULL DEFAULT 0,
    [dtmStudentLoanStartDate] [datetime] NOT NULL DEFAULT '19000101',
    [dtmTUPE] [datetime] NOT NULL DEFAULT '19000101',
    [strWNUCorrelationID] [nvarchar](255) NOT NULL DEFAULT '',
    [blnWNUDue] [bit] NOT NULL DEFAULT 0,
    [strWNUStatus] [nvarchar](255) NOT NULL DEFAULT '',
    [lngFKAEGroup] [int] NOT NULL DEFAULT 0,
    [lngFKBankAccount] [int] NOT NULL DEFAULT 0,
    [lngFKCompany] [int] NOT NULL DEFAULT 0,
    [lngFKDepartment] [int] NOT NULL DEFAULT 0,
    [lngFKDivision] [int] NOT NULL DEFAULT 0,
    [lngFKLUNICode] [int] NOT NULL DEFAULT 0,
    [lngFKLUPayFrequency] [int] NOT NULL DEFAULT 0,
    [lngFKLUPaymentMethod] [int] NOT NULL DEFAULT 0,
    [lngFKLUPayrollStatus] [int] NOT NULL DEFAULT 0,
    [lngFKLUPensionSchemeType] [int] NOT NULL DEFAULT 0,
    [lngFKLUTitle] [int] NOT NULL DEFAULT 0,
    [lngFKLUVPDBName] [int] NOT NULL DEFAULT 0,
    [lngFKLocation] [int] NOT NULL DEFAULT 0,
    [lngFKPaymentSource] [int] NOT NULL DEFAULT 0,
    [blnActiveAEPension] [bit] NOT NULL DEFAULT 0,
    [blnAlreadyInQualifyingScheme] [bit] NOT NULL DEFAULT 0,
    [blnApplyDirectorNIRules] [bit] NOT NULL DEFAULT 0,
    [blnCumulativeTaxBasis] [bit] NOT NULL DEFAULT 0,
    [blnDirector] [bit] NOT NULL DEFAULT 0,
    [blnEJTriggeredDuringQualifyingPension] [bit] NOT NULL DEFAULT 0,
    [blnEmpInQualifyingSchemePriorToStaging] [bit] NOT NULL DEFAULT 0,
    [blnExludedFromAE] [bit] NOT NULL DEFAULT 0,
    [blnHolidayHours] [bit] NOT NULL DEFAULT 0,
    [blnIrregularPayment] [bit] NOT NULL DEFAULT 0,
    [blnNoPostponement] [bit] NOT NULL DEFAULT 0,
    [blnOldPayrollIDUnknown] [bit] NOT NULL DEFAULT 0,
    [blnPostponementLetterReceived] [bit] NOT NULL DEFAULT 0,
    [blnQPayMode] [bit] NOT NULL DEFAULT 0,
    [blnSalaried] [bit] NOT NULL DEFAULT 0,
    [blnStudentLoan] [bit] NOT NULL DEFAULT 0,
    [blnMigrationDone] [bit] NOT NULL DEFAULT 0,
    [blnSubcontractor] [bit] NOT NULL DEFAULT 0,
    [dblHolsAllowance] [float] NOT NULL DEFAULT 0,
    [dblHolsTaken] [float] NOT NULL DEFAULT 0,
    [dblP45GP] [float] NOT NULL DEFAULT 0,
    [dblP45Tax] [float] NOT NULL DEFAULT 0,
    [dblPartnershipUTR] [float] NOT NULL DEFAULT 0,
    [dblPayRate] [float] NOT NULL DEFAULT 0,
    [dblQualifyingEarnings] [float] NOT NULL DEFAULT 0,
    [dblSalary] [float] NOT NULL DEFAULT 0,
    [dblStdHours] [float] NOT NULL DEFAULT 0,
    [dblSubContractorUTR] [float] NOT NULL DEFAULT 0,
    [dtmAEEmployeeEligibleDate] [datetime] NOT NULL DEFAULT '19000101',
    [dtmAESchemeJoinDate] [datetime] NOT NULL DEFAULT '19000101',
    [dtmCategorisationDate] [datetime] NOT NULL DEFAULT '19000101',
    [dtmContractualEnrolment] [datetime] NOT NULL DEFAULT '19000101',
    [dtmDOB] [datetime] NOT NULL DEFAULT '19000101',
    [dtmDateEmpCeasedContribs] [datetime] NOT NULL DEFAULT '19000101',
    [dtmDateEmpLastOptedOut] [datetime] NOT NULL DEFAULT '19000101',
    [dtmDirectorDate] [datetime] NOT NULL DEFAULT '19000101',
    [dtmEJPostponementDate] [datetime] NOT NULL DEFAULT '19000101',
    [dtmEmpPostponementEndDate] [datetime] NOT NULL DEFAULT '19000101',
    [dtmJobholderOptOut] [datetime] NOT NULL DEFAULT '19000101',
    [dtmJoinDate] [datetime] NOT NULL DEFAULT '19000101',
    [dtmLeaveDate] [datetime] NOT NULL DEFAULT '19000101',
    [dtmOptInEnrolment] [datetime] NOT NULL DEFAULT '19000101',
    [dtmPayDate] [datetime] NOT NULL DEFAULT '19000101',
    [dtmWorkerPostponeDate] [datetime] NOT NULL DEFAULT '19000101',
    [lngAECategory] [int] NOT NULL DEFAULT 0,
    [lngBusinessType] [int] NOT NULL DEFAULT 0,
    [lngGender] [int] NOT NULL DEFAULT 0,
    [lngMaritalStatus] [int] NOT NULL DEFAULT 0,
    [lngNOWPensionRecordType] [int] NOT NULL DEFAULT 0,
    [lngRetirementAge] [int] NOT NULL DEFAULT 0,
    [lngTaxTreatment] [int] NOT NULL DEFAULT 0,
    [lngWPKEmployee] [int] NOT NULL DEFAULT 0,
    [lngenmPortalRowStatus] [int] NOT NULL DEFAULT 0,
    [strAddress1] [nvarchar](255) NOT NULL DEFAULT '',
    [strAddress2] [nvarchar](255) NOT NULL DEFAULT '',
    [strAddress3] [nvarchar](255) NOT NULL DEFAULT '',
    [strAddress4] [nvarchar](255) NOT NULL DEFAULT '',
    [strCISCorrelationID] [nvarchar](255) NOT NULL DEFAULT '',
    [strCISError] [nvarchar](255) NOT NULL DEFAULT '',
    [strCISStatus] [nvarchar](255) NOT NULL DEFAULT '',
    [strCompanyRegistrationNumber] [nvarchar](255) NOT NULL DEFAULT '',
    [strCurTaxCode] [nvarchar](255) NOT NULL DEFAULT '',
    [strEmailAddress] [nvarchar](255) NOT NULL DEFAULT '',
    [strForeignCountry] [nvarchar](255) NOT NULL DEFAULT '',
    [strForenames] [nvarchar](255) NOT NULL DEFAULT '',
    [strHRVerificatioNo] [nvarchar](255) NOT NULL DEFAULT '',
    [strIRPRNumber] [nvarchar](255) NOT NULL DEFAULT '',
    [strNINumber] [nvarchar](255) NOT NULL DEFAULT '',
    [strNormalHoursWorked] [nvarchar](255) NOT NULL DEFAULT '',
    [strOptoutRef] [nvarchar](255) NOT NULL DEFAULT '',
    [strPartnershipName] [nvarchar](255) NOT NULL DEFAULT '',
    [strPassportNo] [nvarchar](255) NOT NULL DEFAULT '',
    [strPhoneNumber] [nvarchar](255) NOT NULL DEFAULT '',
    [strPhoneNumber2] [nvarchar](255) NOT NULL DEFAULT '',
    [strPostcode] [nvarchar](255) NOT NULL DEFAULT '',
    [strStaffNo] [nvarchar](255) NOT NULL DEFAULT '',
    [strSubcontractorVerificationNumber] [nvarchar](255) NOT NULL DEFAULT '',
    [strSurname] [nvarchar](255) NOT NULL DEFAULT '',
    [strTradingName] [nvarchar](255) NOT NULL DEFAULT '',
    [strVATNumber] [nvarchar](255) NOT NULL DEFAULT '',
    [dblBFHolidayCreditsAccrued] [float] NOT NULL DEFAULT 0,
    [dblBFHolidayCreditsAdjustment] [float] NOT NULL DEFAULT 0,
    [dblBFHolidayCreditsTaken] [float] NOT NULL DEFAULT 0,
    [dblCFHolidayCreditsAccrued] [float] NOT NULL DEFAULT 0,
    [dblCFHolidayCreditsAdjustment] [float] NOT NULL DEFAULT 0,
    [dblCFHolidayCreditsTaken] [float] NOT NULL DEFAULT 0,
    [lngCalculationType] [int] NOT NULL DEFAULT 0,
    [dblHolidayGPPer] [float] NOT NULL DEFAULT 0,
    [blnUserDefinedFlag1] [bit] NOT NULL DEFAULT 0,
    [blnUserDefinedFlag2] [bit] NOT NULL DEFAULT 0,
    [blnUserDefinedFlag3] [bit] NOT NULL DEFAULT 0,
    [blnUserDefinedFlag4] [bit] NOT NULL DEFAULT 0,
    [blnUserDefinedFlag5] [bit] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKEmployee] PRIMARY KEY ([lngPKEmployee])
)
GO

CREATE PROCEDURE [dbo].[spSelect1Employee]
    @lngPK [int]
AS
SELECT *
FROM [dbo].[tblEmployee]
WHERE lngPKEmployee = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllEmployee]
AS
SELECT *
FROM [dbo].[tblEmployee]
GO

CREATE PROCEDURE [dbo].[spDelete1Employee]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblEmployee]
WHERE lngPKEmployee = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllEmployee]
AS
DELETE FROM [dbo].[tblEmployee]
GO

CREATE PROCEDURE [dbo].[spInsertEmployee]
    @lngFKAEGroup [int],
    @lngFKBankAccount [int],
    @lngFKCompany [int],
    @lngFKDepartment [int],
    @lngFKDivision [int],
    @lngFKLUNICode [int],
    @lngFKLUPayFrequency [int],
    @lngFKLUPaymentMethod [int],
    @lngFKLUPayrollStatus [int],
    @lngFKLUPensionSchemeType [int],
    @lngFKLUTitle [int],
    @lngFKLUVPDBName [int],
    @lngFKLocation [int],
    @lngFKPaymentSource [int],
    @blnActiveAEPension [bit],
    @blnAlreadyInQualifyingScheme [bit],
    @blnApplyDirectorNIRules [bit],
    @blnCumulativeTaxBasis [bit],
    @blnDirector [bit],
    @blnEJTriggeredDuringQualifyingPension [bit],
    @blnEmpInQualifyingSchemePriorToStaging [bit],
    @blnExludedFromAE [bit],
    @blnHolidayHours [bit],
    @blnIrregularPayment [bit],
    @blnNoPostponement [bit],
    @blnOldPayrollIDUnknown [bit],
    @blnPostponementLetterReceived [bit],
    @blnQPayMode [bit],
    @blnSalaried [bit],
    @blnStudentLoan [bit],
    @blnSubcontractor [bit],
    @dblHolsAllowance [float],
    @dblHolsTaken [float],
    @dblP45GP [float],
    @dblP45Tax [float],
    @dblPartnershipUTR [float],
    @dblPayRate [float],
    @dblQualifyingEarnings [float],
    @dblSalary [float],
    @dblStdHours [float],
    @dblSubContractorUTR [float],
    @dtmAEEmployeeEligibleDate [datetime],
    @dtmAESchemeJoinDate [datetime],
    @dtmCategorisationDate [datetime],
    @dtmContractualEnrolment [datetime],
    @dtmDOB [datetime],
    @dtmDateEmpCeasedContribs [datetime],
    @dtmDateEmpLastOptedOut [datetime],
    @dtmDirectorDate [datetime],
    @dtmEJPostponementDate [datetime],
    @dtmEmpPostponementEndDate [datetime],
    @dtmJobholderOptOut [datetime],
    @dtmJoinDate [datetime],
    @dtmLeaveDate [datetime],
    @dtmOptInEnrolment [datetime],
    @dtmPayDate [datetime],
    @dtmWorkerPostponeDate [datetime],
    @lngAECategory [int],
    @lngBusinessType [int],
    @lngGender [int],
    @lngMaritalStatus [int],
    @lngNOWPensionRecordType [int],
    @lngRetirementAge [int],
    @lngTaxTreatment [int],
    @lngWPKEmployee [int],
    @lngenmPortalRowStatus [int],
    @strAddress1 [nvarchar](255),
    @strAddress2 [nvarchar](255),
    @strAddress3 [nvarchar](255),
    @strAddress4 [nvarchar](255),
    @strCISCorrelationID [nvarchar](255),
    @strCISError [nvarchar](255),
    @strCISStatus [nvarchar](255),
    @strCompanyRegistrationNumber [nvarchar](255),
    @strCurTaxCode [nvarchar](255),
    @strEmailAddress [nvarchar](255),
    @strForeignCountry [nvarchar](255),
    @strForenames [nvarchar](255),
    @strHRVerificatioNo [nvarchar](255),
    @strIRPRNumber [nvarchar](255),
    @strNINumber [nvarchar](255),
    @strNormalHoursWorked [nvarchar](255),
    @strOptoutRef [nvarchar](255),
    @strPartnershipName [nvarchar](255),
    @strPassportNo [nvarchar](255),
    @strPhoneNumber [nvarchar](255),
    @strPhoneNumber2 [nvarchar](255),
    @strPostcode [nvarchar](255),
    @strStaffNo [nvarchar](255),
    @strSubcontractorVerificationNumber [nvarchar](255),
    @strSurname [nvarchar](255),
    @strTradingName [nvarchar](255),
    @strVATNumber [nvarchar](255)
AS
INSERT INTO [dbo].[tblEmployee] (lngFKAEGroup, lngFKBankAccount, lngFKCompany, lngFKDepartment, lngFKDivision, lngFKLUNICode, lngFKLUPayFrequency, lngFKLUPaymentMethod, lngFKLUPayrollStatus, lngFKLUPensionSchemeType, lngFKLUTitle, lngFKLUVPDBName, lngFKLocation, lngFKPaymentSource, blnActiveAEPension, blnAlreadyInQualifyingScheme, blnApplyDirectorNIRules, blnCumulativeTaxBasis, blnDirector, blnEJTriggeredDuringQualifyingPension, blnEmpInQualifyingSchemePriorToStaging, blnExludedFromAE, blnHolidayHours, blnIrregularPayment, blnNoPostponement, blnOldPayrollIDUnknown, blnPostponementLetterReceived, blnQPayMode, blnSalaried, blnStudentLoan, blnSubcontractor, dblHolsAllowance, dblHolsTaken, dblP45GP, dblP45Tax, dblPartnershipUTR, dblPayRate, dblQualifyingEarnings, dblSalary, dblStdHours, dblSubContractorUTR, dtmAEEmployeeEligibleDate, dtmAESchemeJoinDate, dtmCategorisationDate, dtmContractualEnrolment, dtmDOB, dtmDateEmpCeasedContribs, dtmDateEmpLastOptedOut, dtmDirectorDate, dtmEJPostponementDate, dtmEmpPostponementEndDate, dtmJobholderOptOut, dtmJoinDate, dtmLeaveDate, dtmOptInEnrolment, dtmPayDate, dtmWorkerPostponeDate, lngAECategory, lngBusinessType, lngGender, lngMaritalStatus, lngNOWPensionRecordType, lngRetirementAge, lngTaxTreatment, lngWPKEmployee, lngenmPortalRowStatus, strAddress1, strAddress2, strAddress3, strAddress4, strCISCorrelationID, strCISError, strCISStatus, strCompanyRegistrationNumber, strCurTaxCode, strEmailAddress, strForeignCountry, strForenames, strHRVerificatioNo, strIRPRNumber, strNINumber, strNormalHoursWorked, strOptoutRef, strPartnershipName, strPassportNo, strPhoneNumber, strPhoneNumber2, strPostcode, strStaffNo, strSubcontractorVerificationNumber, strSurname, strTradingName, strVATNumber)
VALUES (@lngFKAEGroup, @lngFKBankAccount, @lngFKCompany, @lngFKDepartment, @lngFKDivision, @lngFKLUNICode, @lngFKLUPayFrequency, @lngFKLUPaymentMethod, @lngFKLUPayrollStatus, @lngFKLUPensionSchemeType, @lngFKLUTitle, @lngFKLUVPDBName, @lngFKLocation, @lngFKPaymentSource, @blnActiveAEPension, @blnAlreadyInQualifyingScheme, @blnApplyDirectorNIRules, @blnCumulativeTaxBasis, @blnDirector, @blnEJTriggeredDuringQualifyingPension, @blnEmpInQualifyingSchemePriorToStaging, @blnExludedFromAE, @blnHolidayHours, @blnIrregularPayment, @blnNoPostponement, @blnOldPayrollIDUnknown, @blnPostponementLetterReceived, @blnQPayMode, @blnSalaried, @blnStudentLoan, @blnSubcontractor, @dblHolsAllowance, @dblHolsTaken, @dblP45GP, @dblP45Tax, @dblPartnershipUTR, @dblPayRate, @dblQualifyingEarnings, @dblSalary, @dblStdHours, @dblSubContractorUTR, @dtmAEEmployeeEligibleDate, @dtmAESchemeJoinDate, @dtmCategorisationDate, @dtmContractualEnrolment, @dtmDOB, @dtmDateEmpCeasedContribs, @dtmDateEmpLastOptedOut, @dtmDirectorDate, @dtmEJPostponementDate, @dtmEmpPostponementEndDate, @dtmJobholderOptOut, @dtmJoinDate, @dtmLeaveDate, @dtmOptInEnrolment, @dtmPayDate, @dtmWorkerPostponeDate, @lngAECategory, @lngBusinessType, @lngGender, @lngMaritalStatus, @lngNOWPensionRecordType, @lngRetirementAge, @lngTaxTreatment, @lngWPKEmployee, @lngenmPortalRowStatus, @strAddress1, @strAddress2, @strAddress3, @strAddress4, @strCISCorrelationID, @strCISError, @strCISStatus, @strCompanyRegistrationNumber, @strCurTaxCode, @strEmailAddress, @strForeignCountry, @strForenames, @strHRVerificatioNo, @strIRPRNumber, @strNINumber, @strNormalHoursWorked, @strOptoutRef, @strPartnershipName, @strPassportNo, @strPhoneNumber, @strPhoneNumber2, @strPostcode, @strStaffNo, @strSubcontractorVerificationNumber, @strSurname, @strTradingName, @strVATNumber)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateEmployee]
    @lngPK [int],
    @lngFKAEGroup [int],
    @lngFKBankAccount [int],
    @lngFKCompany [int],
    @lngFKDepartment [int],
    @lngFKDivision [int],
    @lngFKLUNICode [int],
    @lngFKLUPayFrequency [int],
    @lngFKLUPaymentMethod [int],
    @lngFKLUPayrollStatus [int],
    @lngFKLUPensionSchemeType [int],
    @lngFKLUTitle [int],
    @lngFKLUVPDBName [int],
    @lngFKLocation [int],
    @lngFKPaymentSource [int],
    @blnActiveAEPension [bit],
    @blnAlreadyInQualifyingScheme [bit],
    @blnApplyDirectorNIRules [bit],
    @blnCumulativeTaxBasis [bit],
    @blnDirector [bit],
    @blnEJTriggeredDuringQualifyingPension [bit],
    @blnEmpInQualifyingSchemePriorToStaging [bit],
    @blnExludedFromAE [bit],
    @blnHolidayHours [bit],
    @blnIrregularPayment [bit],
    @blnNoPostponement [bit],
    @blnOldPayrollIDUnknown [bit],
    @blnPostponementLetterReceived [bit],
    @blnQPayMode [bit],
    @blnSalaried [bit],
    @blnStudentLoan [bit],
    @blnSubcontractor [bit],
    @dblHolsAllowance [float],
    @dblHolsTaken [float],
    @dblP45GP [float],
    @dblP45Tax [float],
    @dblPartnershipUTR [float],
    @dblPayRate [float],
    @dblQualifyingEarnings [float],
    @dblSalary [float],
    @dblStdHours [float],
    @dblSubContractorUTR [float],
    @dtmAEEmployeeEligibleDate [datetime],
    @dtmAESchemeJoinDate [datetime],
    @dtmCategorisationDate [datetime],
    @dtmContractualEnrolment [datetime],
    @dtmDOB [datetime],
    @dtmDateEmpCeasedContribs [datetime],
    @dtmDateEmpLastOptedOut [datetime],
    @dtmDirectorDate [datetime],
    @dtmEJPostponementDate [datetime],
    @dtmEmpPostponementEndDate [datetime],
    @dtmJobholderOptOut [datetime],
    @dtmJoinDate [datetime],
    @dtmLeaveDate [datetime],
    @dtmOptInEnrolment [datetime],
    @dtmPayDate [datetime],
    @dtmWorkerPostponeDate [datetime],
    @lngAECategory [int],
    @lngBusinessType [int],
    @lngGender [int],
    @lngMaritalStatus [int],
    @lngNOWPensionRecordType [int],
    @lngRetirementAge [int],
    @lngTaxTreatment [int],
    @lngWPKEmployee [int],
    @lngenmPortalRowStatus [int],
    @strAddress1 [nvarchar](255),
    @strAddress2 [nvarchar](255),
    @strAddress3 [nvarchar](255),
    @strAddress4 [nvarchar](255),
    @strCISCorrelationID [nvarchar](255),
    @strCISError [nvarchar](255),
    @strCISStatus [nvarchar](255),
    @strCompanyRegistrationNumber [nvarchar](255),
    @strCurTaxCode [nvarchar](255),
    @strEmailAddress [nvarchar](255),
    @strForeignCountry [nvarchar](255),
    @strForenames [nvarchar](255),
    @strHRVerificatioNo [nvarchar](255),
    @strIRPRNumber [nvarchar](255),
    @strNINumber [nvarchar](255),
    @strNormalHoursWorked [nvarchar](255),
    @strOptoutRef [nvarchar](255),
    @strPartnershipName [nvarchar](255),
    @strPassportNo [nvarchar](255),
    @strPhoneNumber [nvarchar](255),
    @strPhoneNumber2 [nvarchar](255),
    @strPostcode [nvarchar](255),
    @strStaffNo [nvarchar](255),
    @strSubcontractorVerificationNumber [nvarchar](255),
    @strSurname [nvarchar](255),
    @strTradingName [nvarchar](255),
    @strVATNumber [nvarchar](255)
AS
UPDATE [dbo].[tblEmployee]
SET lngFKAEGroup = @lngFKAEGroup,
    lngFKBankAccount = @lngFKBankAccount,
    lngFKCompany = @lngFKCompany,
    lngFKDepartment = @lngFKDepartment,
    lngFKDivision = @lngFKDivision,
    lngFKLUNICode = @lngFKLUNICode,
    lngFKLUPayFrequency = @lngFKLUPayFrequency,
    lngFKLUPaymentMethod = @lngFKLUPaymentMethod,
    lngFKLUPayrollStatus = @lngFKLUPayrollStatus,
    lngFKLUPensionSchemeType = @lngFKLUPensionSchemeType,
    lngFKLUTitle = @lngFKLUTitle,
    lngFKLUVPDBName = @lngFKLUVPDBName,
    lngFKLocation = @lngFKLocation,
    lngFKPaymentSource = @lngFKPaymentSource,
    blnActiveAEPension = @blnActiveAEPension,
    blnAlreadyInQualifyingScheme = @blnAlreadyInQualifyingScheme,
    blnApplyDirectorNIRules = @blnApplyDirectorNIRules,
    blnCumulativeTaxBasis = @blnCumulativeTaxBasis,
    blnDirector = @blnDirector,
    blnEJTriggeredDuringQualifyingPension = @blnEJTriggeredDuringQualifyingPension,
    blnEmpInQualifyingSchemePriorToStaging = @blnEmpInQualifyingSchemePriorToStaging,
    blnExludedFromAE = @blnExludedFromAE,
    blnHolidayHours = @blnHolidayHours,
    blnIrregularPayment = @blnIrregularPayment,
    blnNoPostponement = @blnNoPostponement,
    blnOldPayrollIDUnknown = @blnOldPayrollIDUnknown,
    blnPostponementLetterReceived = @blnPostponementLetterReceived,
    blnQPayMode = @blnQPayMode,
    blnSalaried = @blnSalaried,
    blnStudentLoan = @blnStudentLoan,
    blnSubcontractor = @blnSubcontractor,
    dblHolsAllowance = @dblHolsAllowance,
    dblHolsTaken = @dblHolsTaken,
    dblP45GP = @dblP45GP,
    dblP45Tax = @dblP45Tax,
    dblPartnershipUTR = @dblPartnershipUTR,
    dblPayRate = @dblPayRate,
    dblQualifyingEarnings = @dblQualifyingEarnings,
    dblSalary = @dblSalary,
    dblStdHours = @dblStdHours,
    dblSubContractorUTR = @dblSubContractorUTR,
    dtmAEEmployeeEligibleDate = @dtmAEEmployeeEligibleDate,
    dtmAESchemeJoinDate = @dtmAESchemeJoinDate,
    dtmCategorisationDate = @dtmCategorisationDate,
    dtmContractualEnrolment = @dtmContractualEnrolment,
    dtmDOB = @dtmDOB,
    dtmDateEmpCeasedContribs = @dtmDateEmpCeasedContribs,
    dtmDateEmpLastOptedOut = @dtmDateEmpLastOptedOut,
    dtmDirectorDate = @dtmDirectorDate,
    dtmEJPostponementDate = @dtmEJPostponementDate,
    dtmEmpPostponementEndDate = @dtmEmpPostponementEndDate,
    dtmJobholderOptOut = @dtmJobholderOptOut,
    dtmJoinDate = @dtmJoinDate,
    dtmLeaveDate = @dtmLeaveDate,
    dtmOptInEnrolment = @dtmOptInEnrolment,
    dtmPayDate = @dtmPayDate,
    dtmWorkerPostponeDate = @dtmWorkerPostponeDate,
    lngAECategory = @lngAECategory,
    lngBusinessType = @lngBusinessType,
    lngGender = @lngGender,
    lngMaritalStatus = @lngMaritalStatus,
    lngNOWPensionRecordType = @lngNOWPensionRecordType,
    lngRetirementAge = @lngRetirementAge,
    lngTaxTreatment = @lngTaxTreatment,
    lngWPKEmployee = @lngWPKEmployee,
    lngenmPortalRowStatus = @lngenmPortalRowStatus,
    strAddress1 = @strAddress1,
    strAddress2 = @strAddress2,
    strAddress3 = @strAddress3,
    strAddress4 = @strAddress4,
    strCISCorrelationID = @strCISCorrelationID,
    strCISError = @strCISError,
    strCISStatus = @strCISStatus,
    strCompanyRegistrationNumber = @strCompanyRegistrationNumber,
    strCurTaxCode = @strCurTaxCode,
    strEmailAddress = @strEmailAddress,
    strForeignCountry = @strForeignCountry,
    strForenames = @strForenames,
    strHRVerificatioNo = @strHRVerificatioNo,
    strIRPRNumber = @strIRPRNumber,
    strNINumber = @strNINumber,
    strNormalHoursWorked = @strNormalHoursWorked,
    strOptoutRef = @strOptoutRef,
    strPartnershipName = @strPartnershipName,
    strPassportNo = @strPassportNo,
    strPhoneNumber = @strPhoneNumber,
    strPhoneNumber2 = @strPhoneNumber2,
    strPostcode = @strPostcode,
    strStaffNo = @strStaffNo,
    strSubcontractorVerificationNumber = @strSubcontractorVerificationNumber,
    strSurname = @strSurname,
    strTradingName = @strTradingName,
    strVATNumber = @strVATNumber
WHERE lngPKEmployee = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForEmployeeByAEGroup]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblEmployee]
WHERE lngFKAEGroup = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForEmployeeByBankAccount]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblEmployee]
WHERE lngFKBankAccount = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForEmployeeByCompany]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblEmployee]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForEmployeeByDepartment]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblEmployee]
WHERE lngFKDepartment = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForEmployeeByDivision]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblEmployee]
WHERE lngFKDivision = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForEmployeeByLUNICode]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblEmployee]
WHERE lngFKLUNICode = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForEmployeeByLUPayFrequency]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblEmployee]
WHERE lngFKLUPayFrequency = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForEmployeeByLUPaymentMethod]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblEmployee]
WHERE lngFKLUPaymentMethod = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForEmployeeByLUPayrollStatus]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblEmployee]
WHERE lngFKLUPayrollStatus = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForEmployeeByLUPensionSchemeType]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblEmployee]
WHERE lngFKLUPensionSchemeType = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForEmployeeByLUTitle]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblEmployee]
WHERE lngFKLUTitle = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForEmployeeByLUVPDBName]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblEmployee]
WHERE lngFKLUVPDBName = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForEmployeeByLocation]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblEmployee]
WHERE lngFKLocation = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForEmployeeByPaymentSource]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblEmployee]
WHERE lngFKPaymentSource = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForEmployeeByAEGroup]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblEmployee]
WHERE lngFKAEGroup = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForEmployeeByBankAccount]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblEmployee]
WHERE lngFKBankAccount = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForEmployeeByCompany]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblEmployee]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForEmployeeByDepartment]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblEmployee]
WHERE lngFKDepartment = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForEmployeeByDivision]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblEmployee]
WHERE lngFKDivision = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForEmployeeByLUNICode]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblEmployee]
WHERE lngFKLUNICode = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForEmployeeByLUPayFrequency]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblEmployee]
WHERE lngFKLUPayFrequency = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForEmployeeByLUPaymentMethod]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblEmployee]
WHERE lngFKLUPaymentMethod = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForEmployeeByLUPayrollStatus]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblEmployee]
WHERE lngFKLUPayrollStatus = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForEmployeeByLUPensionSchemeType]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblEmployee]
WHERE lngFKLUPensionSchemeType = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForEmployeeByLUTitle]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblEmployee]
WHERE lngFKLUTitle = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForEmployeeByLUVPDBName]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblEmployee]
WHERE lngFKLUVPDBName = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForEmployeeByLocation]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblEmployee]
WHERE lngFKLocation = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForEmployeeByPaymentSource]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblEmployee]
WHERE lngFKPaymentSource = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForEmployeeByCompanyFilterNotDeceasedAndNotLeft]
    @lngFK [int]
AS
SELECT e.*
FROM [dbo].[tblEmployee] e
LEFT JOIN [dbo].[tblLUPayrollStatus] s ON s.lngPKLUPayrollStatus = e.lngFKLUPayrollStatus
WHERE e.lngFKCompany = @lngFK AND ISNULL(s.strPayrollStatus, '') NOT IN ('Deceased', 'Left')
GO

CREATE PROCEDURE [dbo].[spxSelectByNINumber]
    @lngFKCompany [int],
    @strNINumber [nvarchar](255)
AS
SELECT *
FROM [dbo].[tblEmployee]
WHERE lngFKCompany = @lngFKCompany AND strNINumber = @strNINumber
GO

CREATE PROCEDURE [dbo].[spxSelectByPKPay]
    @lngPKPay [int]
AS
SELECT e.*
FROM [dbo].[tblEmployee] e
INNER JOIN [dbo].[tblPay] p ON p.lngFKEmployee = e.lngPKEmployee
WHERE p.lngPKPay = @lngPKPay
GO

CREATE PROCEDURE [dbo].[spxSelectCountOfAEActiveEmployees]
    @lngFKCompany [int]
AS
SELECT COUNT(*) FROM [dbo].[tblEmployee]
WHERE lngFKCompany = @lngFKCompany AND blnActiveAEPension = 1 AND ISNULL(blnExludedFromAE, 0) = 0
GO

CREATE PROCEDURE [dbo].[spxSelectCountOfEmployeesByPayFrequencyAndCompany]
    @lngPKCompany [int],
    @lngFKLUPayFrequency [int]
AS
SELECT COUNT(*) FROM [dbo].[tblEmployee]
WHERE lngFKCompany = @lngPKCompany AND lngFKLUPayFrequency = @lngFKLUPayFrequency
    AND (dtmLeaveDate IS NULL OR dtmLeaveDate <= '19000101')
GO

CREATE PROCEDURE [dbo].[spxSelectEmployeesWithEJPostponementDate]
    @lngFKCompany [int]
AS
SELECT *
FROM [dbo].[tblEmployee]
WHERE lngFKCompany = @lngFKCompany AND dtmEJPostponementDate > '19000101'
GO

CREATE PROCEDURE [dbo].[spxUpdateMonthlyEJPostponementDate]
    @lngFKCompany [int],
    @lngMonthsToAdd [int]
AS
UPDATE [dbo].[tblEmployee]
SET dtmEJPostponementDate = DATEADD(month, @lngMonthsToAdd, dtmEJPostponementDate)
WHERE lngFKCompany = @lngFKCompany AND dtmEJPostponementDate > '19000101'
    AND lngFKLUPayFrequency IN (SELECT lngPKLUPayFrequency FROM [dbo].[tblLUPayFrequency]
WHERE strPayFrequency = 'Monthly')
GO

CREATE PROCEDURE [dbo].[spxUpdateWeeklyEJPostponementDate]
    @lngFKCompany [int],
    @lngFKLUPayFrequency [int],
    @lngWeeksToAdd [int]
AS
UPDATE [dbo].[tblEmployee]
SET dtmEJPostponementDate = DATEADD(week, @lngWeeksToAdd, dtmEJPostponementDate)
WHERE lngFKCompany = @lngFKCompany AND lngFKLUPayFrequency = @lngFKLUPayFrequency AND dtmEJPostponementDate > '19000101'
GO

-- The portal readers: the view vwPortalEmployee, written as a subquery, gives the columns of
-- dstxPortalEmployee; a row waits for upload while its lngenmPortalRowStatus is not 0.

CREATE PROCEDURE [dbo].[spxSelectPortalEmployee]
    @lngPK [int]
AS
SELECT blnActiveAEPension,
       blnAlreadyInQualifyingScheme,
       blnApplyDirectorNIRules,
       blnCumulativeTaxBasis,
       blnDirector,
       blnEJTriggeredDuringQualifyingPension,
       blnEmpInQualifyingSchemePriorToStaging,
       blnExludedFromAE,
       blnHolidayHours,
       blnIrregularPayment,
       blnOldPayrollIDUnknown,
       blnPostponementLetterReceived,
       blnSalaried,
       blnStudentLoan,
       blnSubcontractor,
       dblHolsAllowance,
       dblHolsTaken,
       dblP45GP,
       dblP45Tax,
       dblPartnershipUTR,
       dblPayRate,
       dblQualifyingEarnings,
       dblSalary,
       dblStdHours,
       dblSubContractorUTR,
       dtmAEEmployeeEligibleDate,
       dtmAESchemeJoinDate,
       dtmCategorisationDate,
       dtmContractualEnrolment,
       dtmDOB,
       dtmDateEmpCeasedContribs,
       dtmDateEmpLastOptedOut,
       dtmDirectorDate,
       dtmEJPostponementDate,
       dtmEmpPostponementEndDate,
       dtmJobholderOptOut,
       dtmJoinDate,
       dtmLeaveDate,
       dtmOptInEnrolment,
       dtmPayDate,
       dtmWorkerPostponeDate,
       lngAECategory,
       lngBusinessType,
       lngFKAEGroup,
       lngFKBankAccount,
       lngFKCompany,
       lngFKDepartment,
       lngFKDivision,
       lngFKLUNICode,
       lngFKLUPayFrequency,
       lngFKLUPaymentMethod,
       lngFKLUPayrollStatus,
       lngFKLUPensionSchemeType,
       lngFKLUTitle,
       lngFKLocation,
       lngFKPaymentSource,
       lngGender,
       lngMaritalStatus,
       lngNOWPensionRecordType,
       lngRetirementAge,
       lngTaxTreatment,
       lngWPKEmployee,
       lngenmPortalRowStatus,
       strAddress1,
       strAddress2,
       strAddress3,
       strAddress4,
       strCISCorrelationID,
       strCISError,
       strCISStatus,
       strCompanyRegistrationNumber,
       strCurTaxCode,
       strEmailAddress,
       strForeignCountry,
       strForenames,
       strHRVerificatioNo,
       strIRPRNumber,
       strNINumber,
       strNormalHoursWorked,
       strOptoutRef,
       strPartnershipName,
       strPassportNo,
       strPhoneNumber,
       strPhoneNumber2,
       strPostcode,
       strStaffNo,
       strSubcontractorVerificationNumber,
       strSurname,
       strTradingName,
       strVATNumber,
       lngPKEmployee
FROM (SELECT *
    FROM [dbo].[tblEmployee]) AS vwPortalEmployee
WHERE lngPKEmployee = @lngPK
GO

CREATE PROCEDURE [dbo].[spxSelectPortalEmployeeAll]
AS
SELECT blnActiveAEPension,
       blnAlreadyInQualifyingScheme,
       blnApplyDirectorNIRules,
       blnCumulativeTaxBasis,
       blnDirector,
       blnEJTriggeredDuringQualifyingPension,
       blnEmpInQualifyingSchemePriorToStaging,
       blnExludedFromAE,
       blnHolidayHours,
       blnIrregularPayment,
       blnOldPayrollIDUnknown,
       blnPostponementLetterReceived,
       blnSalaried,
       blnStudentLoan,
       blnSubcontractor,
       dblHolsAllowance,
       dblHolsTaken,
       dblP45GP,
       dblP45Tax,
       dblPartnershipUTR,
       dblPayRate,
       dblQualifyingEarnings,
       dblSalary,
       dblStdHours,
       dblSubContractorUTR,
       dtmAEEmployeeEligibleDate,
       dtmAESchemeJoinDate,
       dtmCategorisationDate,
       dtmContractualEnrolment,
       dtmDOB,
       dtmDateEmpCeasedContribs,
       dtmDateEmpLastOptedOut,
       dtmDirectorDate,
       dtmEJPostponementDate,
       dtmEmpPostponementEndDate,
       dtmJobholderOptOut,
       dtmJoinDate,
       dtmLeaveDate,
       dtmOptInEnrolment,
       dtmPayDate,
       dtmWorkerPostponeDate,
       lngAECategory,
       lngBusinessType,
       lngFKAEGroup,
       lngFKBankAccount,
       lngFKCompany,
       lngFKDepartment,
       lngFKDivision,
       lngFKLUNICode,
       lngFKLUPayFrequency,
       lngFKLUPaymentMethod,
       lngFKLUPayrollStatus,
       lngFKLUPensionSchemeType,
       lngFKLUTitle,
       lngFKLocation,
       lngFKPaymentSource,
       lngGender,
       lngMaritalStatus,
       lngNOWPensionRecordType,
       lngRetirementAge,
       lngTaxTreatment,
       lngWPKEmployee,
       lngenmPortalRowStatus,
       strAddress1,
       strAddress2,
       strAddress3,
       strAddress4,
       strCISCorrelationID,
       strCISError,
       strCISStatus,
       strCompanyRegistrationNumber,
       strCurTaxCode,
       strEmailAddress,
       strForeignCountry,
       strForenames,
       strHRVerificatioNo,
       strIRPRNumber,
       strNINumber,
       strNormalHoursWorked,
       strOptoutRef,
       strPartnershipName,
       strPassportNo,
       strPhoneNumber,
       strPhoneNumber2,
       strPostcode,
       strStaffNo,
       strSubcontractorVerificationNumber,
       strSurname,
       strTradingName,
       strVATNumber,
       lngPKEmployee
FROM (SELECT *
    FROM [dbo].[tblEmployee]) AS vwPortalEmployee
GO

CREATE PROCEDURE [dbo].[spxSelectPortalEmployeeByCompany]
    @lngPK [int]
AS
SELECT blnActiveAEPension,
       blnAlreadyInQualifyingScheme,
       blnApplyDirectorNIRules,
       blnCumulativeTaxBasis,
       blnDirector,
       blnEJTriggeredDuringQualifyingPension,
       blnEmpInQualifyingSchemePriorToStaging,
       blnExludedFromAE,
       blnHolidayHours,
       blnIrregularPayment,
       blnOldPayrollIDUnknown,
       blnPostponementLetterReceived,
       blnSalaried,
       blnStudentLoan,
       blnSubcontractor,
       dblHolsAllowance,
       dblHolsTaken,
       dblP45GP,
       dblP45Tax,
       dblPartnershipUTR,
       dblPayRate,
       dblQualifyingEarnings,
       dblSalary,
       dblStdHours,
       dblSubContractorUTR,
       dtmAEEmployeeEligibleDate,
       dtmAESchemeJoinDate,
       dtmCategorisationDate,
       dtmContractualEnrolment,
       dtmDOB,
       dtmDateEmpCeasedContribs,
       dtmDateEmpLastOptedOut,
       dtmDirectorDate,
       dtmEJPostponementDate,
       dtmEmpPostponementEndDate,
       dtmJobholderOptOut,
       dtmJoinDate,
       dtmLeaveDate,
       dtmOptInEnrolment,
       dtmPayDate,
       dtmWorkerPostponeDate,
       lngAECategory,
       lngBusinessType,
       lngFKAEGroup,
       lngFKBankAccount,
       lngFKCompany,
       lngFKDepartment,
       lngFKDivision,
       lngFKLUNICode,
       lngFKLUPayFrequency,
       lngFKLUPaymentMethod,
       lngFKLUPayrollStatus,
       lngFKLUPensionSchemeType,
       lngFKLUTitle,
       lngFKLocation,
       lngFKPaymentSource,
       lngGender,
       lngMaritalStatus,
       lngNOWPensionRecordType,
       lngRetirementAge,
       lngTaxTreatment,
       lngWPKEmployee,
       lngenmPortalRowStatus,
       strAddress1,
       strAddress2,
       strAddress3,
       strAddress4,
       strCISCorrelationID,
       strCISError,
       strCISStatus,
       strCompanyRegistrationNumber,
       strCurTaxCode,
       strEmailAddress,
       strForeignCountry,
       strForenames,
       strHRVerificatioNo,
       strIRPRNumber,
       strNINumber,
       strNormalHoursWorked,
       strOptoutRef,
       strPartnershipName,
       strPassportNo,
       strPhoneNumber,
       strPhoneNumber2,
       strPostcode,
       strStaffNo,
       strSubcontractorVerificationNumber,
       strSurname,
       strTradingName,
       strVATNumber,
       lngPKEmployee
FROM (SELECT *
    FROM [dbo].[tblEmployee]) AS vwPortalEmployee
WHERE lngFKCompany = @lngPK
GO

CREATE PROCEDURE [dbo].[spxSelectPortalEmployeePendingUpload]
AS
SELECT blnActiveAEPension,
       blnAlreadyInQualifyingScheme,
       blnApplyDirectorNIRules,
       blnCumulativeTaxBasis,
       blnDirector,
       blnEJTriggeredDuringQualifyingPension,
       blnEmpInQualifyingSchemePriorToStaging,
       blnExludedFromAE,
       blnHolidayHours,
       blnIrregularPayment,
       blnOldPayrollIDUnknown,
       blnPostponementLetterReceived,
       blnSalaried,
       blnStudentLoan,
       blnSubcontractor,
       dblHolsAllowance,
       dblHolsTaken,
       dblP45GP,
       dblP45Tax,
       dblPartnershipUTR,
       dblPayRate,
       dblQualifyingEarnings,
       dblSalary,
       dblStdHours,
       dblSubContractorUTR,
       dtmAEEmployeeEligibleDate,
       dtmAESchemeJoinDate,
       dtmCategorisationDate,
       dtmContractualEnrolment,
       dtmDOB,
       dtmDateEmpCeasedContribs,
       dtmDateEmpLastOptedOut,
       dtmDirectorDate,
       dtmEJPostponementDate,
       dtmEmpPostponementEndDate,
       dtmJobholderOptOut,
       dtmJoinDate,
       dtmLeaveDate,
       dtmOptInEnrolment,
       dtmPayDate,
       dtmWorkerPostponeDate,
       lngAECategory,
       lngBusinessType,
       lngFKAEGroup,
       lngFKBankAccount,
       lngFKCompany,
       lngFKDepartment,
       lngFKDivision,
       lngFKLUNICode,
       lngFKLUPayFrequency,
       lngFKLUPaymentMethod,
       lngFKLUPayrollStatus,
       lngFKLUPensionSchemeType,
       lngFKLUTitle,
       lngFKLocation,
       lngFKPaymentSource,
       lngGender,
       lngMaritalStatus,
       lngNOWPensionRecordType,
       lngRetirementAge,
       lngTaxTreatment,
       lngWPKEmployee,
       lngenmPortalRowStatus,
       strAddress1,
       strAddress2,
       strAddress3,
       strAddress4,
       strCISCorrelationID,
       strCISError,
       strCISStatus,
       strCompanyRegistrationNumber,
       strCurTaxCode,
       strEmailAddress,
       strForeignCountry,
       strForenames,
       strHRVerificatioNo,
       strIRPRNumber,
       strNINumber,
       strNormalHoursWorked,
       strOptoutRef,
       strPartnershipName,
       strPassportNo,
       strPhoneNumber,
       strPhoneNumber2,
       strPostcode,
       strStaffNo,
       strSubcontractorVerificationNumber,
       strSurname,
       strTradingName,
       strVATNumber,
       lngPKEmployee
FROM (SELECT *
    FROM [dbo].[tblEmployee]) AS vwPortalEmployee
WHERE lngenmPortalRowStatus <> 0
GO

CREATE PROCEDURE [dbo].[spxSelectPortalEmployeePendingUploadByCompany]
    @lngFKCompany [int]
AS
SELECT blnActiveAEPension,
       blnAlreadyInQualifyingScheme,
       blnApplyDirectorNIRules,
       blnCumulativeTaxBasis,
       blnDirector,
       blnEJTriggeredDuringQualifyingPension,
       blnEmpInQualifyingSchemePriorToStaging,
       blnExludedFromAE,
       blnHolidayHours,
       blnIrregularPayment,
       blnOldPayrollIDUnknown,
       blnPostponementLetterReceived,
       blnSalaried,
       blnStudentLoan,
       blnSubcontractor,
       dblHolsAllowance,
       dblHolsTaken,
       dblP45GP,
       dblP45Tax,
       dblPartnershipUTR,
       dblPayRate,
       dblQualifyingEarnings,
       dblSalary,
       dblStdHours,
       dblSubContractorUTR,
       dtmAEEmployeeEligibleDate,
       dtmAESchemeJoinDate,
       dtmCategorisationDate,
       dtmContractualEnrolment,
       dtmDOB,
       dtmDateEmpCeasedContribs,
       dtmDateEmpLastOptedOut,
       dtmDirectorDate,
       dtmEJPostponementDate,
       dtmEmpPostponementEndDate,
       dtmJobholderOptOut,
       dtmJoinDate,
       dtmLeaveDate,
       dtmOptInEnrolment,
       dtmPayDate,
       dtmWorkerPostponeDate,
       lngAECategory,
       lngBusinessType,
       lngFKAEGroup,
       lngFKBankAccount,
       lngFKCompany,
       lngFKDepartment,
       lngFKDivision,
       lngFKLUNICode,
       lngFKLUPayFrequency,
       lngFKLUPaymentMethod,
       lngFKLUPayrollStatus,
       lngFKLUPensionSchemeType,
       lngFKLUTitle,
       lngFKLocation,
       lngFKPaymentSource,
       lngGender,
       lngMaritalStatus,
       lngNOWPensionRecordType,
       lngRetirementAge,
       lngTaxTreatment,
       lngWPKEmployee,
       lngenmPortalRowStatus,
       strAddress1,
       strAddress2,
       strAddress3,
       strAddress4,
       strCISCorrelationID,
       strCISError,
       strCISStatus,
       strCompanyRegistrationNumber,
       strCurTaxCode,
       strEmailAddress,
       strForeignCountry,
       strForenames,
       strHRVerificatioNo,
       strIRPRNumber,
       strNINumber,
       strNormalHoursWorked,
       strOptoutRef,
       strPartnershipName,
       strPassportNo,
       strPhoneNumber,
       strPhoneNumber2,
       strPostcode,
       strStaffNo,
       strSubcontractorVerificationNumber,
       strSurname,
       strTradingName,
       strVATNumber,
       lngPKEmployee
FROM (SELECT *
    FROM [dbo].[tblEmployee]) AS vwPortalEmployee
WHERE lngFKCompany = @lngFKCompany AND lngenmPortalRowStatus <> 0
GO

CREATE PROCEDURE [dbo].[spxSelectPortalEmployeePendingUploadBySection]
    @lngFKSection [int]
AS
SELECT blnActiveAEPension,
       blnAlreadyInQualifyingScheme,
       blnApplyDirectorNIRules,
       blnCumulativeTaxBasis,
       blnDirector,
       blnEJTriggeredDuringQualifyingPension,
       blnEmpInQualifyingSchemePriorToStaging,
       blnExludedFromAE,
       blnHolidayHours,
       blnIrregularPayment,
       blnOldPayrollIDUnknown,
       blnPostponementLetterReceived,
       blnSalaried,
       blnStudentLoan,
       blnSubcontractor,
       dblHolsAllowance,
       dblHolsTaken,
       dblP45GP,
       dblP45Tax,
       dblPartnershipUTR,
       dblPayRate,
       dblQualifyingEarnings,
       dblSalary,
       dblStdHours,
       dblSubContractorUTR,
       dtmAEEmployeeEligibleDate,
       dtmAESchemeJoinDate,
       dtmCategorisationDate,
       dtmContractualEnrolment,
       dtmDOB,
       dtmDateEmpCeasedContribs,
       dtmDateEmpLastOptedOut,
       dtmDirectorDate,
       dtmEJPostponementDate,
       dtmEmpPostponementEndDate,
       dtmJobholderOptOut,
       dtmJoinDate,
       dtmLeaveDate,
       dtmOptInEnrolment,
       dtmPayDate,
       dtmWorkerPostponeDate,
       lngAECategory,
       lngBusinessType,
       lngFKAEGroup,
       lngFKBankAccount,
       lngFKCompany,
       lngFKDepartment,
       lngFKDivision,
       lngFKLUNICode,
       lngFKLUPayFrequency,
       lngFKLUPaymentMethod,
       lngFKLUPayrollStatus,
       lngFKLUPensionSchemeType,
       lngFKLUTitle,
       lngFKLocation,
       lngFKPaymentSource,
       lngGender,
       lngMaritalStatus,
       lngNOWPensionRecordType,
       lngRetirementAge,
       lngTaxTreatment,
       lngWPKEmployee,
       lngenmPortalRowStatus,
       strAddress1,
       strAddress2,
       strAddress3,
       strAddress4,
       strCISCorrelationID,
       strCISError,
       strCISStatus,
       strCompanyRegistrationNumber,
       strCurTaxCode,
       strEmailAddress,
       strForeignCountry,
       strForenames,
       strHRVerificatioNo,
       strIRPRNumber,
       strNINumber,
       strNormalHoursWorked,
       strOptoutRef,
       strPartnershipName,
       strPassportNo,
       strPhoneNumber,
       strPhoneNumber2,
       strPostcode,
       strStaffNo,
       strSubcontractorVerificationNumber,
       strSurname,
       strTradingName,
       strVATNumber,
       lngPKEmployee
FROM (SELECT *
    FROM [dbo].[tblEmployee]) AS vwPortalEmployee
WHERE lngFKCompany IN (SELECT lngPKCompany FROM [dbo].[tblCompany] WHERE lngFKSection = @lngFKSection)
    AND lngenmPortalRowStatus <> 0
GO

CREATE PROCEDURE [dbo].[spxSelectHMRCIntermediaryReport]
    @strPKCompanies [nvarchar](4000),
    @dtmFromDate [datetime],
    @dtmToDate [datetime]
AS
SELECT c.strCompanyName, e.strStaffNo, e.strForenames, e.strSurname, e.strAddress1, e.strAddress2, e.strAddress3, e.strAddress4,
       e.strPostcode, e.strNINumber, e.dtmDOB, e.lngGender,
       MIN(p.dtmPayDate) AS dtmFirstPayDate, MAX(p.dtmPayDate) AS dtmLastPayDate, SUM(p.dblGrossPay) AS dblGrossPay
FROM [dbo].[tblPay] p
INNER JOIN [dbo].[tblEmployee] e ON e.lngPKEmployee = p.lngFKEmployee
INNER JOIN [dbo].[tblCompany] c ON c.lngPKCompany = e.lngFKCompany
WHERE p.dtmPayDate BETWEEN @dtmFromDate AND @dtmToDate
    AND (@strPKCompanies = '' OR CHARINDEX(',' + CAST(e.lngFKCompany AS nvarchar(10)) + ',', ',' + @strPKCompanies) > 0)
GROUP BY c.strCompanyName, e.lngPKEmployee, e.strStaffNo, e.strForenames, e.strSurname, e.strAddress1, e.strAddress2, e.strAddress3, e.strAddress4,
       e.strPostcode, e.strNINumber, e.dtmDOB, e.lngGender
ORDER BY c.strCompanyName, e.strSurname, e.strForenames
GO
