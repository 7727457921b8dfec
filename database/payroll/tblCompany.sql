-- tblCompany: the company rows, with the procedures of clsDALCompany.

CREATE TABLE [dbo].[tblCompany](
    [lngPKCompany] [int] IDENTITY(1,1) NOT NULL,
    [dtmNextThreeYearAnniversary] [datetime] NOT NULL DEFAULT '19000101',
    [dtmReEnrolmentDate] [datetime] NOT NULL DEFAULT '19000101',
    [lngFKBankAccount] [int] NOT NULL DEFAULT 0,
    [lngFKLUPayFrequency] [int] NOT NULL DEFAULT 0,
    [lngFKLUBACSFileFormat] [int] NOT NULL DEFAULT 0,
    [lngFKContact] [int] NOT NULL DEFAULT 0,
    [lngFKPayslipReport] [int] NOT NULL DEFAULT 0,
    [strGLCode] [nvarchar](255) NOT NULL DEFAULT '',
    [lngGLCodeCompanyLength] [int] NOT NULL DEFAULT 0,
    [lngGLCodeDivisionLength] [int] NOT NULL DEFAULT 0,
    [lngGLCodeDepartmentLength] [int] NOT NULL DEFAULT 0,
    [lngGLCodeLocationLength] [int] NOT NULL DEFAULT 0,
    [lngGLCodeEventLength] [int] NOT NULL DEFAULT 0,
    [lngGLCodeCompanyPosition] [int] NOT NULL DEFAULT 0,
    [lngGLCodeDivisionPosition] [int] NOT NULL DEFAULT 0,
    [lngGLCodeDepartmentPosition] [int] NOT NULL DEFAULT 0,
    [lngGLCodeLocationPosition] [int] NOT NULL DEFAULT 0,
    [lngGLCodeEventPosition] [int] NOT NULL DEFAULT 0,
    [strVPCompanyRef] [nvarchar](255) NOT NULL DEFAULT '',
    [strCompanyName] [nvarchar](255) NOT NULL DEFAULT '',
    [strAddress1] [nvarchar](255) NOT NULL DEFAULT '',
    [strAddress2] [nvarchar](255) NOT NULL DEFAULT '',
    [strAddress3] [nvarchar](255) NOT NULL DEFAULT '',
    [strAddress4] [nvarchar](255) NOT NULL DEFAULT '',
    [strPostcode] [nvarchar](255) NOT NULL DEFAULT '',
    [strCountry] [nvarchar](255) NOT NULL DEFAULT '',
    [strPhoneNumber] [nvarchar](255) NOT NULL DEFAULT '',
    [strTaxRef] [nvarchar](255) NOT NULL DEFAULT '',
    [strAutoPayRef] [nvarchar](255) NOT NULL DEFAULT '',
    [strAutoPayAcNo] [nvarchar](255) NOT NULL DEFAULT '',
    [strAutoPayCustomerNumber] [nvarchar](255) NOT NULL DEFAULT '',
    [blnDepartment] [bit] NOT NULL DEFAULT 0,
    [blnDivision] [bit] NOT NULL DEFAULT 0,
    [blnLocation] [bit] NOT NULL DEFAULT 0,
    [lngViewByDepartment] [int] NOT NULL DEFAULT 0,
    [lngViewByDivision] [int] NOT NULL DEFAULT 0,
    [lngViewByLocation] [int] NOT NULL DEFAULT 0,
    [lngNICMethod] [int] NOT NULL DEFAULT 0,
    [lngCalculationType] [int] NOT NULL DEFAULT 0,
    [blnSERelief] [bit] NOT NULL DEFAULT 0,
    [blnForenamesOnPayslip] [bit] NOT NULL DEFAULT 0,
    [blnDisplayForenames] [bit] NOT NULL DEFAULT 0,
    [blnShowPayMethod] [bit] NOT NULL DEFAULT 0,
    [blnPrintZeroNetPay] [bit] NOT NULL DEFAULT 0,
    [strEOYPermit] [nvarchar](255) NOT NULL DEFAULT '',
    [dblRounding] [float] NOT NULL DEFAULT 0,
    [lngStaffNoLength] [int] NOT NULL DEFAULT 0,
    [blnPayPeriodsAccepted] [bit] NOT NULL DEFAULT 0,
    [blnClosed] [bit] NOT NULL DEFAULT 0,
    [blnLocked] [bit] NOT NULL DEFAULT 0,
    [blnTaxCodesUplifted] [bit] NOT NULL DEFAULT 0,
    [blnPrintSecurityPayslipBoxes] [bit] NOT NULL DEFAULT 0,
    [blnSortByStaffNumber] [bit] NOT NULL DEFAULT 0,
    [blnSortByStaffName] [bit] NOT NULL DEFAULT 0,
    [blnSortByCurrentTaxPeriod] [bit] NOT NULL DEFAULT 0,
    [blnIncludeLeavers] [bit] NOT NULL DEFAULT 0,
    [blnAlwaysExpandDisplayTree] [bit] NOT NULL DEFAULT 0,
    [lngMigrationToNextTaxYear] [int] NOT NULL DEFAULT 0,
    [blnSinglePayslipPerPage] [bit] NOT NULL DEFAULT 0,
    [blnShowBACSHeader] [bit] NOT NULL DEFAULT 0,
    [lngSchemeType] [int] NOT NULL DEFAULT 0,
    [strECON] [nvarchar](255) NOT NULL DEFAULT '',
    [strECONSuffix] [nvarchar](255) NOT NULL DEFAULT '',
    [lngECONSchemeType] [int] NOT NULL DEFAULT 0,
    [dtmLockedDate] [datetime] NOT NULL DEFAULT '19000101',
    [strLockedBy] [nvarchar](255) NOT NULL DEFAULT '',
    [dtmCreationDate] [datetime] NOT NULL DEFAULT '19000101',
    [dtmModificationDate] [datetime] NOT NULL DEFAULT '19000101',
    [strBACSDefaultPath] [nvarchar](255) NOT NULL DEFAULT '',
    [blnShowHolidayPay] [bit] NOT NULL DEFAULT 0,
    [blnShowEmployersPension] [bit] NOT NULL DEFAULT 0,
    [blnPrintSalutation] [bit] NOT NULL DEFAULT 0,
    [blnSuppressTitles] [bit] NOT NULL DEFAULT 0,
    [blnShowAddressOnPayrollLabels] [bit] NOT NULL DEFAULT 0,
    [blnPayifNoHours] [bit] NOT NULL DEFAULT 0,
    [dblHolidayGPPer] [float] NOT NULL DEFAULT 0,
    [dblGrossPayLimit] [float] NOT NULL DEFAULT 0,
    [lngTreeViewDisplayOrder] [int] NOT NULL DEFAULT 0,
    [blnShowHolidayCredits] [bit] NOT NULL DEFAULT 0,
    [strRemittersNarrative] [nvarchar](255) NOT NULL DEFAULT '',
    [strBeneficiaryNarrative] [nvarchar](255) NOT NULL DEFAULT '',
    [blnPageThrowSections] [bit] NOT NULL DEFAULT 0,
    [blnSupressSupercededP11] [bit] NOT NULL DEFAULT 0,
    [blnParallelRun] [bit] NOT NULL DEFAULT 0,
    [blnBacsReportIncOpenedEmp] [bit] NOT NULL DEFAULT 0,
    [dtmGoLiveDate] [datetime] NOT NULL DEFAULT '19000101',
    [lngFKTaxDistrict] [int] NOT NULL DEFAULT 0,
    [strCompanyGLCode] [nvarchar](255) NOT NULL DEFAULT '',
    [blnDisableHolCreditWarning] [bit] NOT NULL DEFAULT 0,
    [blnCalcAuditNINetRebate] [bit] NOT NULL DEFAULT 0,
    [blnSuppressTitleShading] [bit] NOT NULL DEFAULT 0,
    [blnHolCreditsIncStatPayments] [bit] NOT NULL DEFAULT 0,
    [strSenderId] [nvarchar](255) NOT NULL DEFAULT '',
    [strAuthenicationValue] [nvarchar](255) NOT NULL DEFAULT '',
    [strP14UniqueID] [nvarchar](255) NOT NULL DEFAULT '',
    [lngDefaultPayslipType] [int] NOT NULL DEFAULT 0,
    [blnEOYAccepted] [bit] NOT NULL DEFAULT 0,
    [strClientNumber] [nvarchar](255) NOT NULL DEFAULT '',
    [lngCompanyIndex] [int] NOT NULL DEFAULT 0,
    [lngAverageHoursPeriod] [int] NOT NULL DEFAULT 0,
    [lngFontSize] [int] NOT NULL DEFAULT 0,
    [blnShowEeCostIRRem] [bit] NOT NULL DEFAULT 0,
    [blnEmployeePayAdvice] [bit] NOT NULL DEFAULT 0,
    [lngFKSection] [int] NOT NULL DEFAULT 0,
    [strEmailAddress] [nvarchar](255) NOT NULL DEFAULT '',
    [strAccountOfficeRef] [nvarchar](255) NOT NULL DEFAULT '',
    [strAccountOffice] [nvarchar](255) NOT NULL DEFAULT '',
    [strEmailPassword] [nvarchar](255) NOT NULL DEFAULT '',
    [dtmCessationDate] [datetime] NOT NULL DEFAULT '19000101',
    [blnFBI2Registered] [bit] NOT NULL DEFAULT 0,
    [blnCHAPSAdviceIndicator] [bit] NOT NULL DEFAULT 0,
    [strCHAPSPaymentNarrative] [nvarchar](255) NOT NULL DEFAULT '',
    [strEOYCorreleationID] [nvarchar](255) NOT NULL DEFAULT '',
    [strEOYStatus] [nvarchar](255) NOT NULL DEFAULT '',
    [strEOYP35PartCorreleationID] [nvarchar](255) NOT NULL DEFAULT '',
    [strEOYP35PartStatus] [nvarchar](255) NOT NULL DEFAULT '',
    [strEOYP14PartCorreleationID] [nvarchar](255) NOT NULL DEFAULT '',
    [strEOYP14PartStatus] [nvarchar](255) NOT NULL DEFAULT '',
    [strEOYError] [nvarchar](255) NOT NULL DEFAULT '',
    [strEOYP35PartError] [nvarchar](255) NOT NULL DEFAULT '',
    [strEOYP14PartError] [nvarchar](255) NOT NULL DEFAULT '',
    [blnYTDIRRem] [bit] NOT NULL DEFAULT 0,
    [strUserDefinedLabel1] [nvarchar](255) NOT NULL DEFAULT '',
    [strUserDefinedLabel2] [nvarchar](255) NOT NULL DEFAULT '',
    [strUserDefinedLabel3] [nvarchar](255) NOT NULL DEFAULT '',
    [strUserDefinedLabel4] [nvarchar](255) NOT NULL DEFAULT '',
    [strUserDefinedLabel5] [nvarchar](255) NOT NULL DEFAULT '',
    [lngFKCompanyExtension] [int] NOT NULL DEFAULT 0,
    [blnWindowedOHPZ1] [bit] NOT NULL DEFAULT 0,
    [strLogoLocation] [nvarchar](255) NOT NULL DEFAULT '',
    [imgLogo] [varbinary](max) NULL,
    [strCoRegNo] [nvarchar](255) NOT NULL DEFAULT '',
    [strVATNo] [nvarchar](255) NOT NULL DEFAULT '',
    [strAccountNo] [nvarchar](255) NOT NULL DEFAULT '',
    [blnPrePrintedStationary] [bit] NOT NULL DEFAULT 0,
    [blnNonDisclosure] [bit] NOT NULL DEFAULT 0,
    [lngNextInvoiceNo] [int] NOT NULL DEFAULT 0,
    [strPaymentTerms] [nvarchar](255) NOT NULL DEFAULT '',
    [strInvoiceSchedule] [nvarchar](255) NOT NULL DEFAULT '',
    [strInvoiceTemplate] [nvarchar](255) NOT NULL DEFAULT '',
    [lngInvoiceLines] [int] NOT NULL DEFAULT 0,
    [strInvCellEmployeeNo] [nvarchar](255) NOT NULL DEFAULT '',
    [strInvCellEmployeeName] [nvarchar](255) NOT NULL DEFAULT '',
    [strInvCellPosition] [nvarchar](255) NOT NULL DEFAULT '',
    [strInvCellDescription] [nvarchar](255) NOT NULL DEFAULT '',
    [strInvCellRate] [nvarchar](255) NOT NULL DEFAULT '',
    [strInvCellHours] [nvarchar](255) NOT NULL DEFAULT '',
    [strInvCellValue] [nvarchar](255) NOT NULL DEFAULT '',
    [strInvCellReference] [nvarchar](255) NOT NULL DEFAULT '',
    [strInvCellCoRegNo] [nvarchar](255) NOT NULL DEFAULT '',
    [strInvCellVATNo] [nvarchar](255) NOT NULL DEFAULT '',
    [strInvCellInvoiceNo] [nvarchar](255) NOT NULL DEFAULT '',
    [strInvCellInvoiceDate] [nvarchar](255) NOT NULL DEFAULT '',
    [strInvCellPONumber] [nvarchar](255) NOT NULL DEFAULT '',
    [strInvCellAccountNo] [nvarchar](255) NOT NULL DEFAULT '',
    [strInvCellPaymentTerms] [nvarchar](255) NOT NULL DEFAULT '',
    [strInvCellLogo] [nvarchar](255) NOT NULL DEFAULT '',
    [strInvCellTotalNet] [nvarchar](255) NOT NULL DEFAULT '',
    [strInvCellTotalVAT] [nvarchar](255) NOT NULL DEFAULT '',
    [strInvCellInvoiceTotal] [nvarchar](255) NOT NULL DEFAULT '',
    [lngInvoiceDetailStartRow] [int] NOT NULL DEFAULT 0,
    [strInvCellInvoiceHeading] [nvarchar](255) NOT NULL DEFAULT '',
    [strInvoiceFolder] [nvarchar](255) NOT NULL DEFAULT '',
    [strInvCellCustomerAddress] [nvarchar](255) NOT NULL DEFAULT '',
    [blnSuppressTreeView] [bit] NOT NULL DEFAULT 0,
    [strSubmissionSerialNo] [nvarchar](255) NOT NULL DEFAULT '',
    [lngCompanyBacsNo] [int] NOT NULL DEFAULT 0,
    [blnShowERNI] [bit] NOT NULL DEFAULT 0,
    [blnAllowHolAccRelease] [bit] NOT NULL DEFAULT 0,
    [strTemplateRef] [nvarchar](255) NOT NULL DEFAULT '',
    [lngMAMUTCompanyDatabaseID] [int] NOT NULL DEFAULT 0,
    [lngBasicPayAdjustment] [int] NOT NULL DEFAULT 0,
    [blnThreePartP45Stat] [bit] NOT NULL DEFAULT 0,
    [lngBacsPaymentType] [int] NOT NULL DEFAULT 0,
    [blnExcludeOnHold] [bit] NOT NULL DEFAULT 0,
    [blnShowErsNIEarnOnCalcAudit] [bit] NOT NULL DEFAULT 0,
    [blnPrintBoxesOnMasterMailer] [bit] NOT NULL DEFAULT 0,
    [blnBankOfAmericaFormat] [bit] NOT NULL DEFAULT 0,
    [strCMECReference] [nvarchar](255) NOT NULL DEFAULT '',
    [blnDEOFormat] [bit] NOT NULL DEFAULT 0,
    [blnEncryptemail] [bit] NOT NULL DEFAULT 0,
    [blnSuppressAddressOPHZ] [bit] NOT NULL DEFAULT 0,
    [strAPACSBACSNumber] [nvarchar](255) NOT NULL DEFAULT '',
    [strAutoReportsFolder] [nvarchar](255) NOT NULL DEFAULT '',
    [blnEmailPayslipToEmp] [bit] NOT NULL DEFAULT 0,
    [strPayFreqMigrated] [nvarchar](255) NOT NULL DEFAULT '',
    [blnSalaried] [bit] NOT NULL DEFAULT 0,
    [lngTargetPK] [int] NOT NULL DEFAULT 0,
    [blnRTIEnabled] [bit] NOT NULL DEFAULT 0,
    [blnBACSTELIP] [bit] NOT NULL DEFAULT 0,
    [lngFKRTILog] [int] NOT NULL DEFAULT 0,
    [blnRTIOnboarded] [bit] NOT NULL DEFAULT 0,
    [blnFinalSubmissionSubmitted] [bit] NOT NULL DEFAULT 0,
    [blnIrregularPayment] [bit] NOT NULL DEFAULT 0,
    [strNormalHoursWorked] [nvarchar](255) NOT NULL DEFAULT '',
    [blnHolidayHours] [bit] NOT NULL DEFAULT 0,
    [dblHolsAllowance] [float] NOT NULL DEFAULT 0,
    [lngFKLUPaymentMethod] [int] NOT NULL DEFAULT 0,
    [dblPayRate] [float] NOT NULL DEFAULT 0,
    [dblStdHours] [float] NOT NULL DEFAULT 0,
    [lngFKLUPensionSchemeType] [int] NOT NULL DEFAULT 0,
    [lngFKLUNICode] [int] NOT NULL DEFAULT 0,
    [lngFKPensionFund] [int] NOT NULL DEFAULT 0,
    [strFaxNumber] [nvarchar](255) NOT NULL DEFAULT '',
    [strWebsite] [nvarchar](255) NOT NULL DEFAULT '',
    [blnHMRCPaymentQuarterly] [bit] NOT NULL DEFAULT 0,
    [strWorkTimes] [nvarchar](255) NOT NULL DEFAULT '',
    [strQuarterlyRptText] [nvarchar](255) NOT NULL DEFAULT '',
    [strQuartRptModified] [nvarchar](255) NOT NULL DEFAULT '',
    [strSignature] [nvarchar](255) NOT NULL DEFAULT '',
    [blnPayDirect] [bit] NOT NULL DEFAULT 0,
    [dblTotalDue] [float] NOT NULL DEFAULT 0,
    [dblEOYTotalSSPRecovery] [float] NOT NULL DEFAULT 0,
    [strFooter] [nvarchar](255) NOT NULL DEFAULT '',
    [lngFKContactBureau] [int] NOT NULL DEFAULT 0,
    [blnTotalLinesOnUmbrella] [bit] NOT NULL DEFAULT 0,
    [dtmDutyStart] [datetime] NOT NULL DEFAULT '19000101',
    [dtmDBPasingEnd] [datetime] NOT NULL DEFAULT '19000101',
    [lngWeeklyPostponement] [int] NOT NULL DEFAULT 0,
    [lngTwoWeeklyPostponement] [int] NOT NULL DEFAULT 0,
    [lngFourWeeklyPostponement] [int] NOT NULL DEFAULT 0,
    [lngMonthlyPostponement] [int] NOT NULL DEFAULT 0,
    [lngEASNumberOfParts] [int] NOT NULL DEFAULT 0,
    [strEASUniquePartID] [nvarchar](255) NOT NULL DEFAULT '',
    [dtmEPSInactivityDate] [datetime] NOT NULL DEFAULT '19000101',
    [lngAnnualTaxMonth] [int] NOT NULL DEFAULT 0,
    [lngHMRCPayment] [int] NOT NULL DEFAULT 0,
    [blnSplitPAYEScheme] [bit] NOT NULL DEFAULT 0,
    [blnOnePageCalcAuditReport] [bit] NOT NULL DEFAULT 0,
    [blnForiegnTaxDeduction] [bit] NOT NULL DEFAULT 0,
    [lngFKAdditionDeductionForiegnTax] [int] NOT NULL DEFAULT 0,
    [blnAllowTalmevikToAssessWorkers] [bit] NOT NULL DEFAULT 0,
    [lngFKAEPensionSchemeType] [int] NOT NULL DEFAULT 0,
    [dtmThreeYearAnniversary] [datetime] NOT NULL DEFAULT '19000101',
    [blnStagingAssesmentRun] [bit] NOT NULL DEFAULT 0,
    [lngEmploymentAllowance] [int] NOT NULL DEFAULT 0,
    [strCOTAXUTR] [nvarchar](255) NOT NULL DEFAULT '',
    [strSAUTR] [nvarchar](255) NOT NULL DEFAULT '',
    [lngFKBankAccountHMRC] [int] NOT NULL DEFAULT 0,
    [blnUseBankForHMRCREpayments] [bit] NOT NULL DEFAULT 0,
    [blnBankAccountDetailsSentToHMRC] [bit] NOT NULL DEFAULT 0,
    [dtmEmpAllowSubmissionDate] [datetime] NOT NULL DEFAULT '19000101',
    [blnMicroEmployerTempRelaxation] [bit] NOT NULL DEFAULT 0,
    [blnPostponeAssessonStaging] [bit] NOT NULL DEFAULT 0,
    [blnPostponeNewEmployees] [bit] NOT NULL DEFAULT 0,
    [blnEnableEJPostponement] [bit] NOT NULL DEFAULT 0,
    [blnPRPalignedToTaxperiod] [bit] NOT NULL DEFAULT 0,
    [blnProRataAgreement] [bit] NOT NULL DEFAULT 0,
    [dtmDelayAssessmentDate] [datetime] NOT NULL DEFAULT '19000101',
    [lngWeeklyPostponementNewEmp] [int] NOT NULL DEFAULT 0,
    [lngTwoWeeklyPostponementNewEmp] [int] NOT NULL DEFAULT 0,
    [lngFourWeeklyPostponementNewEmp] [int] NOT NULL DEFAULT 0,
    [lngMonthlyPostponementNewEmp] [int] NOT NULL DEFAULT 0,
    [lngPostponeAllNewEmps] [int] NOT NULL DEFAULT 0,
    [lngWeeklyPostponementEJ] [int] NOT NULL DEFAULT 0,
    [lngTwoWeeklyPostponementEJ] [int] NOT NULL DEFAULT 0,
    [lngFourWeeklyPostponementEJ] [int] NOT NULL DEFAULT 0,
    [lngMonthlyPostponementEJ] [int] NOT NULL DEFAULT 0,
    [lngPostponeAllEJs] [int] NOT NULL DEFAULT 0,
    [blnDefineOwnPostponementOnStaging] [bit] NOT NULL DEFAULT 0,
    [blnWholeMonthPostponementOnNewEmp] [bit] NOT NULL DEFAULT 0,
    [blnWholeMonthPostponementOnEJ] [bit] NOT NULL DEFAULT 0,
    [lngEffectiveDateOption] [int] NOT NULL DEFAULT 0,
    [lngEmailDeliveryMethodEnum] [int] NOT NULL DEFAULT 0,
    [strEmailSmtpServer] [nvarchar](255) NOT NULL DEFAULT '',
    [lngEmailSmtpPortNo] [int] NOT NULL DEFAULT 0,
    [strEmailLoginName] [nvarchar](255) NOT NULL DEFAULT '',
    [strEmailLoginPassword] [nvarchar](255) NOT NULL DEFAULT '',
    [strEmailSenderName] [nvarchar](255) NOT NULL DEFAULT '',
    [dblBFEmpAllowance] [float] NOT NULL DEFAULT 0,
    [lngEASetAndEPSSubmittedPeriod] [int] NOT NULL DEFAULT 0,
    [blnEmailSmtpSSL] [bit] NOT NULL DEFAULT 0,
    [strEmailSenderAddress] [nvarchar](255) NOT NULL DEFAULT '',
    [dtmLastDateOfReportedInactivity] [datetime] NOT NULL DEFAULT '19000101',
    [strEmailSubject] [nvarchar](255) NOT NULL DEFAULT '',
    [strEmailMessage] [nvarchar](255) NOT NULL DEFAULT '',
    [lngenmPortalStatus] [int] NOT NULL DEFAULT 0,
    [lngWPKCompany] [int] NOT NULL DEFAULT 0,
    [lngenmPortalRowStatus] [int] NOT NULL DEFAULT 0,
    [lngEABroughtForwardPeriod] [int] NOT NULL DEFAULT 0,
    [blnAEActionPlanCreated] [bit] NOT NULL DEFAULT 0,
    [blnAECostAnalysisProduced] [bit] NOT NULL DEFAULT 0,
    [blnAEEmployerDataVerified] [bit] NOT NULL DEFAULT 0,
    [blnAEDeclarationOfComplianceSubmitted] [bit] NOT NULL DEFAULT 0,
    [blnTalmevikToSubmitAEComms] [bit] NOT NULL DEFAULT 0,
    [blnTalmevikToProduceAELetters] [bit] NOT NULL DEFAULT 0,
    [strCompanyEmailSubject] [nvarchar](255) NOT NULL DEFAULT '',
    [strCompanyEmailMessage] [nvarchar](255) NOT NULL DEFAULT '',
    [lngenmPensionCalculated] [int] NOT NULL DEFAULT 0,
    [blnNestRetrieveCurrentSetupDetails] [bit] NOT NULL DEFAULT 0,
    [lngenmMonthlyPayslipDateSetting] [int] NOT NULL DEFAULT 0,
    [lngDayOfMonth] [int] NOT NULL DEFAULT 0,
    [lngenmWeekInMonth] [int] NOT NULL DEFAULT 0,
    [lngenmDayOfWeek] [int] NOT NULL DEFAULT 0,
    [strAutoEnrolmentNotes] [nvarchar](255) NOT NULL DEFAULT '',
    [lngenmPayPeriodPRPType] [int] NOT NULL DEFAULT 0,
    [strAutoEnrolmentLetter] [nvarchar](255) NOT NULL DEFAULT '',
    [strAutoEnrolmentInsert] [nvarchar](255) NOT NULL DEFAULT '',
    [strNonEnrolmentLetter] [nvarchar](255) NOT NULL DEFAULT '',
    [strPostponementLetter] [nvarchar](255) NOT NULL DEFAULT '',
    CONSTRAINT [lngPKCompany] PRIMARY KEY ([lngPKCompany])
)
GO

CREATE PROCEDURE [dbo].[spSelect1Company]
    @lngPK [int]
AS
SELECT *
FROM [dbo].[tblCompany]
WHERE lngPKCompany = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllCompany]
AS
SELECT *
FROM [dbo].[tblCompany]
GO

CREATE PROCEDURE [dbo].[spDelete1Company]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblCompany]
WHERE lngPKCompany = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllCompany]
AS
DELETE FROM [dbo].[tblCompany]
GO

CREATE PROCEDURE [dbo].[spInsertCompany]
    @lngFKBankAccount [int],
    @lngFKLUPayFrequency [int],
    @lngFKLUBACSFileFormat [int],
    @lngFKContact [int],
    @lngFKPayslipReport [int],
    @strGLCode [nvarchar](255),
    @lngGLCodeCompanyLength [int],
    @lngGLCodeDivisionLength [int],
    @lngGLCodeDepartmentLength [int],
    @lngGLCodeLocationLength [int],
    @lngGLCodeEventLength [int],
    @lngGLCodeCompanyPosition [int],
    @lngGLCodeDivisionPosition [int],
    @lngGLCodeDepartmentPosition [int],
    @lngGLCodeLocationPosition [int],
    @lngGLCodeEventPosition [int],
    @strVPCompanyRef [nvarchar](255),
    @strCompanyName [nvarchar](255),
    @strAddress1 [nvarchar](255),
    @strAddress2 [nvarchar](255),
    @strAddress3 [nvarchar](255),
    @strAddress4 [nvarchar](255),
    @strPostcode [nvarchar](255),
    @strCountry [nvarchar](255),
    @strPhoneNumber [nvarchar](255),
    @strTaxRef [nvarchar](255),
    @strAutoPayRef [nvarchar](255),
    @strAutoPayAcNo [nvarchar](255),
    @strAutoPayCustomerNumber [nvarchar](255),
    @blnDepartment [bit],
    @blnDivision [bit],
    @blnLocation [bit],
    @lngViewByDepartment [int],
    @lngViewByDivision [int],
    @lngViewByLocation [int],
    @lngNICMethod [int],
    @lngCalculationType [int],
    @blnSERelief [bit],
    @blnForenamesOnPayslip [bit],
    @blnDisplayForenames [bit],
    @blnShowPayMethod [bit],
    @blnPrintZeroNetPay [bit],
    @strEOYPermit [nvarchar](255),
    @dblRounding [float],
    @lngStaffNoLength [int],
    @blnPayPeriodsAccepted [bit],
    @blnClosed [bit],
    @blnLocked [bit],
    @blnTaxCodesUplifted [bit],
    @blnPrintSecurityPayslipBoxes [bit],
    @blnSortByStaffNumber [bit],
    @blnSortByStaffName [bit],
    @blnSortByCurrentTaxPeriod [bit],
    @blnIncludeLeavers [bit],
    @blnAlwaysExpandDisplayTree [bit],
    @lngMigrationToNextTaxYear [int],
    @blnSinglePayslipPerPage [bit],
    @blnShowBACSHeader [bit],
    @lngSchemeType [int],
    @strECON [nvarchar](255),
    @strECONSuffix [nvarchar](255),
    @lngECONSchemeType [int],
    @dtmLockedDate [datetime],
    @strLockedBy [nvarchar](255),
    @dtmCreationDate [datetime],
    @dtmModificationDate [datetime],
    @strBACSDefaultPath [nvarchar](255),
    @blnShowHolidayPay [bit],
    @blnShowEmployersPension [bit],
    @blnPrintSalutation [bit],
    @blnSuppressTitles [bit],
    @blnShowAddressOnPayrollLabels [bit],
    @blnPayifNoHours [bit],
    @dblHolidayGPPer [float],
    @dblGrossPayLimit [float],
    @lngTreeViewDisplayOrder [int],
    @blnShowHolidayCredits [bit],
    @strRemittersNarrative [nvarchar](255),
    @strBeneficiaryNarrative [nvarchar](255),
    @blnPageThrowSections [bit],
    @blnSupressSupercededP11 [bit],
    @blnParallelRun [bit],
    @blnBacsReportIncOpenedEmp [bit],
    @dtmGoLiveDate [datetime],
    @lngFKTaxDistrict [int],
    @strCompanyGLCode [nvarchar](255),
    @blnDisableHolCreditWarning [bit],
    @blnCalcAuditNINetRebate [bit],
    @blnSuppressTitleShading [bit],
    @blnHolCreditsIncStatPayments [bit],
    @strSenderId [nvarchar](255),
    @strAuthenicationValue [nvarchar](255),
    @strP14UniqueID [nvarchar](255),
    @lngDefaultPayslipType [int],
    @blnEOYAccepted [bit],
    @strClientNumber [nvarchar](255),
    @lngCompanyIndex [int],
    @lngAverageHoursPeriod [int],
    @lngFontSize [int],
    @blnShowEeCostIRRem [bit],
    @blnEmployeePayAdvice [bit],
    @lngFKSection [int],
    @strEmailAddress [nvarchar](255),
    @strAccountOfficeRef [nvarchar](255),
    @strAccountOffice [nvarchar](255),
    @strEmailPassword [nvarchar](255),
    @dtmCessationDate [datetime],
    @blnFBI2Registered [bit],
    @blnCHAPSAdviceIndicator [bit],
    @strCHAPSPaymentNarrative [nvarchar](255),
    @strEOYCorreleationID [nvarchar](255),
    @strEOYStatus [nvarchar](255),
    @strEOYP35PartCorreleationID [nvarchar](255),
    @strEOYP35PartStatus [nvarchar](255),
    @strEOYP14PartCorreleationID [nvarchar](255),
    @strEOYP14PartStatus [nvarchar](255),
    @strEOYError [nvarchar](255),
    @strEOYP35PartError [nvarchar](255),
    @strEOYP14PartError [nvarchar](255),
    @blnYTDIRRem [bit],
    @strUserDefinedLabel1 [nvarchar](255),
    @strUserDefinedLabel2 [nvarchar](255),
    @strUserDefinedLabel3 [nvarchar](255),
    @strUserDefinedLabel4 [nvarchar](255),
    @strUserDefinedLabel5 [nvarchar](255),
    @lngFKCompanyExtension [int],
    @blnWindowedOHPZ1 [bit],
    @strLogoLocation [nvarchar](255),
    @imgLogo [varbinary](max),
    @strCoRegNo [nvarchar](255),
    @strVATNo [nvarchar](255),
    @strAccountNo [nvarchar](255),
    @blnPrePrintedStationary [bit],
    @blnNonDisclosure [bit],
    @lngNextInvoiceNo [int],
    @strPaymentTerms [nvarchar](255),
    @strInvoiceSchedule [nvarchar](255),
    @strInvoiceTemplate [nvarchar](255),
    @lngInvoiceLines [int],
    @strInvCellEmployeeNo [nvarchar](255),
    @strInvCellEmployeeName [nvarchar](255),
    @strInvCellPosition [nvarchar](255),
    @strInvCellDescription [nvarchar](255),
    @strInvCellRate [nvarchar](255),
    @strInvCellHours [nvarchar](255),
    @strInvCellValue [nvarchar](255),
    @strInvCellReference [nvarchar](255),
    @strInvCellCoRegNo [nvarchar](255),
    @strInvCellVATNo [nvarchar](255),
    @strInvCellInvoiceNo [nvarchar](255),
    @strInvCellInvoiceDate [nvarchar](255),
    @strInvCellPONumber [nvarchar](255),
    @strInvCellAccountNo [nvarchar](255),
    @strInvCellPaymentTerms [nvarchar](255),
    @strInvCellLogo [nvarchar](255),
    @strInvCellTotalNet [nvarchar](255),
    @strInvCellTotalVAT [nvarchar](255),
    @strInvCellInvoiceTotal [nvarchar](255),
    @lngInvoiceDetailStartRow [int],
    @strInvCellInvoiceHeading [nvarchar](255),
    @strInvoiceFolder [nvarchar](255),
    @strInvCellCustomerAddress [nvarchar](255),
    @blnSuppressTreeView [bit],
    @strSubmissionSerialNo [nvarchar](255),
    @lngCompanyBacsNo [int],
    @blnShowERNI [bit],
    @blnAllowHolAccRelease [bit],
    @strTemplateRef [nvarchar](255),
    @lngMAMUTCompanyDatabaseID [int],
    @lngBasicPayAdjustment [int],
    @blnThreePartP45Stat [bit],
    @lngBacsPaymentType [int],
    @blnExcludeOnHold [bit],
    @blnShowErsNIEarnOnCalcAudit [bit],
    @blnPrintBoxesOnMasterMailer [bit],
    @blnBankOfAmericaFormat [bit],
    @strCMECReference [nvarchar](255),
    @blnDEOFormat [bit],
    @blnEncryptemail [bit],
    @blnSuppressAddressOPHZ [bit],
    @strAPACSBACSNumber [nvarchar](255),
    @strAutoReportsFolder [nvarchar](255),
    @blnEmailPayslipToEmp [bit],
    @strPayFreqMigrated [nvarchar](255),
    @blnSalaried [bit],
    @lngTargetPK [int],
    @blnRTIEnabled [bit],
    @blnBACSTELIP [bit],
    @lngFKRTILog [int],
    @blnRTIOnboarded [bit],
    @blnFinalSubmissionSubmitted [bit],
    @blnIrregularPayment [bit],
    @strNormalHoursWorked [nvarchar](255),
    @blnHolidayHours [bit],
    @dblHolsAllowance [float],
    @lngFKLUPaymentMethod [int],
    @dblPayRate [float],
    @dblStdHours [float],
    @lngFKLUPensionSchemeType [int],
    @lngFKLUNICode [int],
    @lngFKPensionFund [int],
    @strFaxNumber [nvarchar](255),
    @strWebsite [nvarchar](255),
    @blnHMRCPaymentQuarterly [bit],
    @strWorkTimes [nvarchar](255),
    @strQuarterlyRptText [nvarchar](255),
    @strQuartRptModified [nvarchar](255),
    @strSignature [nvarchar](255),
    @blnPayDirect [bit],
    @dblTotalDue [float],
    @dblEOYTotalSSPRecovery [float],
    @strFooter [nvarchar](255),
    @lngFKContactBureau [int],
    @blnTotalLinesOnUmbrella [bit],
    @dtmDutyStart [datetime],
    @dtmDBPasingEnd [datetime],
    @lngWeeklyPostponement [int],
    @lngTwoWeeklyPostponement [int],
    @lngFourWeeklyPostponement [int],
    @lngMonthlyPostponement [int],
    @lngEASNumberOfParts [int],
    @strEASUniquePartID [nvarchar](255),
    @dtmEPSInactivityDate [datetime],
    @lngAnnualTaxMonth [int],
    @lngHMRCPayment [int],
    @blnSplitPAYEScheme [bit],
    @blnOnePageCalcAuditReport [bit],
    @blnForiegnTaxDeduction [bit],
    @lngFKAdditionDeductionForiegnTax [int],
    @blnAllowTalmevikToAssessWorkers [bit],
    @lngFKAEPensionSchemeType [int],
    @dtmThreeYearAnniversary [datetime],
    @blnStagingAssesmentRun [bit],
    @lngEmploymentAllowance [int],
    @strCOTAXUTR [nvarchar](255),
    @strSAUTR [nvarchar](255),
    @lngFKBankAccountHMRC [int],
    @blnUseBankForHMRCREpayments [bit],
    @blnBankAccountDetailsSentToHMRC [bit],
    @dtmEmpAllowSubmissionDate [datetime],
    @blnMicroEmployerTempRelaxation [bit],
    @blnPostponeAssessonStaging [bit],
    @blnPostponeNewEmployees [bit],
    @blnEnableEJPostponement [bit],
    @blnPRPalignedToTaxperiod [bit],
    @blnProRataAgreement [bit],
    @dtmDelayAssessmentDate [datetime],
    @lngWeeklyPostponementNewEmp [int],
    @lngTwoWeeklyPostponementNewEmp [int],
    @lngFourWeeklyPostponementNewEmp [int],
    @lngMonthlyPostponementNewEmp [int],
    @lngPostponeAllNewEmps [int],
    @lngWeeklyPostponementEJ [int],
    @lngTwoWeeklyPostponementEJ [int],
    @lngFourWeeklyPostponementEJ [int],
    @lngMonthlyPostponementEJ [int],
    @lngPostponeAllEJs [int],
    @blnDefineOwnPostponementOnStaging [bit],
    @blnWholeMonthPostponementOnNewEmp [bit],
    @blnWholeMonthPostponementOnEJ [bit],
    @lngEffectiveDateOption [int],
    @lngEmailDeliveryMethodEnum [int],
    @strEmailSmtpServer [nvarchar](255),
    @lngEmailSmtpPortNo [int],
    @strEmailLoginName [nvarchar](255),
    @strEmailLoginPassword [nvarchar](255),
    @strEmailSenderName [nvarchar](255),
    @dblBFEmpAllowance [float],
    @lngEASetAndEPSSubmittedPeriod [int],
    @blnEmailSmtpSSL [bit],
    @strEmailSenderAddress [nvarchar](255),
    @dtmLastDateOfReportedInactivity [datetime],
    @strEmailSubject [nvarchar](255),
    @strEmailMessage [nvarchar](255),
    @lngenmPortalStatus [int],
    @lngWPKCompany [int],
    @lngenmPortalRowStatus [int],
    @lngEABroughtForwardPeriod [int],
    @blnAEActionPlanCreated [bit],
    @blnAECostAnalysisProduced [bit],
    @blnAEEmployerDataVerified [bit],
    @blnAEDeclarationOfComplianceSubmitted [bit],
    @blnTalmevikToSubmitAEComms [bit],
    @blnTalmevikToProduceAELetters [bit],
    @strCompanyEmailSubject [nvarchar](255),
    @strCompanyEmailMessage [nvarchar](255),
    @lngenmPensionCalculated [int],
    @blnNestRetrieveCurrentSetupDetails [bit],
    @lngenmMonthlyPayslipDateSetting [int],
    @lngDayOfMonth [int],
    @lngenmWeekInMonth [int],
    @lngenmDayOfWeek [int],
    @strAutoEnrolmentNotes [nvarchar](255),
    @lngenmPayPeriodPRPType [int],
    @strAutoEnrolmentLetter [nvarchar](255),
    @strAutoEnrolmentInsert [nvarchar](255),
    @strNonEnrolmentLetter [nvarchar](255),
    @strPostponementLetter [nvarchar](255)
AS
INSERT INTO [dbo].[tblCompany] (lngFKBankAccount, lngFKLUPayFrequency, lngFKLUBACSFileFormat, lngFKContact, lngFKPayslipReport, strGLCode, lngGLCodeCompanyLength, lngGLCodeDivisionLength, lngGLCodeDepartmentLength, lngGLCodeLocationLength, lngGLCodeEventLength, lngGLCodeCompanyPosition, lngGLCodeDivisionPosition, lngGLCodeDepartmentPosition, lngGLCodeLocationPosition, lngGLCodeEventPosition, strVPCompanyRef, strCompanyName, strAddress1, strAddress2, strAddress3, strAddress4, strPostcode, strCountry, strPhoneNumber, strTaxRef, strAutoPayRef, strAutoPayAcNo, strAutoPayCustomerNumber, blnDepartment, blnDivision, blnLocation, lngViewByDepartment, lngViewByDivision, lngViewByLocation, lngNICMethod, lngCalculationType, blnSERelief, blnForenamesOnPayslip, blnDisplayForenames, blnShowPayMethod, blnPrintZeroNetPay, strEOYPermit, dblRounding, lngStaffNoLength, blnPayPeriodsAccepted, blnClosed, blnLocked, blnTaxCodesUplifted, blnPrintSecurityPayslipBoxes, blnSortByStaffNumber, blnSortByStaffName, blnSortByCurrentTaxPeriod, blnIncludeLeavers, blnAlwaysExpandDisplayTree, lngMigrationToNextTaxYear, blnSinglePayslipPerPage, blnShowBACSHeader, lngSchemeType, strECON, strECONSuffix, lngECONSchemeType, dtmLockedDate, strLockedBy, dtmCreationDate, dtmModificationDate, strBACSDefaultPath, blnShowHolidayPay, blnShowEmployersPension, blnPrintSalutation, blnSuppressTitles, blnShowAddressOnPayrollLabels, blnPayifNoHours, dblHolidayGPPer, dblGrossPayLimit, lngTreeViewDisplayOrder, blnShowHolidayCredits, strRemittersNarrative, strBeneficiaryNarrative, blnPageThrowSections, blnSupressSupercededP11, blnParallelRun, blnBacsReportIncOpenedEmp, dtmGoLiveDate, lngFKTaxDistrict, strCompanyGLCode, blnDisableHolCreditWarning, blnCalcAuditNINetRebate, blnSuppressTitleShading, blnHolCreditsIncStatPayments, strSenderId, strAuthenicationValue, strP14UniqueID, lngDefaultPayslipType, blnEOYAccepted, strClientNumber, lngCompanyIndex, lngAverageHoursPeriod, lngFontSize, blnShowEeCostIRRem, blnEmployeePayAdvice, lngFKSection, strEmailAddress, strAccountOfficeRef, strAccountOffice, strEmailPassword, dtmCessationDate, blnFBI2Registered, blnCHAPSAdviceIndicator, strCHAPSPaymentNarrative, strEOYCorreleationID, strEOYStatus, strEOYP35PartCorreleationID, strEOYP35PartStatus, strEOYP14PartCorreleationID, strEOYP14PartStatus, strEOYError, strEOYP35PartError, strEOYP14PartError, blnYTDIRRem, strUserDefinedLabel1, strUserDefinedLabel2, strUserDefinedLabel3, strUserDefinedLabel4, strUserDefinedLabel5, lngFKCompanyExtension, blnWindowedOHPZ1, strLogoLocation, imgLogo, strCoRegNo, strVATNo, strAccountNo, blnPrePrintedStationary, blnNonDisclosure, lngNextInvoiceNo, strPaymentTerms, strInvoiceSchedule, strInvoiceTemplate, lngInvoiceLines, strInvCellEmployeeNo, strInvCellEmployeeName, strInvCellPosition, strInvCellDescription, strInvCellRate, strInvCellHours, strInvCellValue, strInvCellReference, strInvCellCoRegNo, strInvCellVATNo, strInvCellInvoiceNo, strInvCellInvoiceDate, strInvCellPONumber, strInvCellAccountNo, strInvCellPaymentTerms, strInvCellLogo, strInvCellTotalNet, strInvCellTotalVAT, strInvCellInvoiceTotal, lngInvoiceDetailStartRow, strInvCellInvoiceHeading, strInvoiceFolder, strInvCellCustomerAddress, blnSuppressTreeView, strSubmissionSerialNo, lngCompanyBacsNo, blnShowERNI, blnAllowHolAccRelease, strTemplateRef, lngMAMUTCompanyDatabaseID, lngBasicPayAdjustment, blnThreePartP45Stat, lngBacsPaymentType, blnExcludeOnHold, blnShowErsNIEarnOnCalcAudit, blnPrintBoxesOnMasterMailer, blnBankOfAmericaFormat, strCMECReference, blnDEOFormat, blnEncryptemail, blnSuppressAddressOPHZ, strAPACSBACSNumber, strAutoReportsFolder, blnEmailPayslipToEmp, strPayFreqMigrated, blnSalaried, lngTargetPK, blnRTIEnabled, blnBACSTELIP, lngFKRTILog, blnRTIOnboarded, blnFinalSubmissionSubmitted, blnIrregularPayment, strNormalHoursWorked, blnHolidayHours, dblHolsAllowance, lngFKLUPaymentMethod, dblPayRate, dblStdHours, lngFKLUPensionSchemeType, lngFKLUNICode, lngFKPensionFund, strFaxNumber, strWebsite, blnHMRCPaymentQuarterly, strWorkTimes, strQuarterlyRptText, strQuartRptModified, strSignature, blnPayDirect, dblTotalDue, dblEOYTotalSSPRecovery, strFooter, lngFKContactBureau, blnTotalLinesOnUmbrella, dtmDutyStart, dtmDBPasingEnd, lngWeeklyPostponement, lngTwoWeeklyPostponement, lngFourWeeklyPostponement, lngMonthlyPostponement, lngEASNumberOfParts, strEASUniquePartID, dtmEPSInactivityDate, lngAnnualTaxMonth, lngHMRCPayment, blnSplitPAYEScheme, blnOnePageCalcAuditReport, blnForiegnTaxDeduction, lngFKAdditionDeductionForiegnTax, blnAllowTalmevikToAssessWorkers, lngFKAEPensionSchemeType, dtmThreeYearAnniversary, blnStagingAssesmentRun, lngEmploymentAllowance, strCOTAXUTR, strSAUTR, lngFKBankAccountHMRC, blnUseBankForHMRCREpayments, blnBankAccountDetailsSentToHMRC, dtmEmpAllowSubmissionDate, blnMicroEmployerTempRelaxation, blnPostponeAssessonStaging, blnPostponeNewEmployees, blnEnableEJPostponement, blnPRPalignedToTaxperiod, blnProRataAgreement, dtmDelayAssessmentDate, lngWeeklyPostponementNewEmp, lngTwoWeeklyPostponementNewEmp, lngFourWeeklyPostponementNewEmp, lngMonthlyPostponementNewEmp, lngPostponeAllNewEmps, lngWeeklyPostponementEJ, lngTwoWeeklyPostponementEJ, lngFourWeeklyPostponementEJ, lngMonthlyPostponementEJ, lngPostponeAllEJs, blnDefineOwnPostponementOnStaging, blnWholeMonthPostponementOnNewEmp, blnWholeMonthPostponementOnEJ, lngEffectiveDateOption, lngEmailDeliveryMethodEnum, strEmailSmtpServer, lngEmailSmtpPortNo, strEmailLoginName, strEmailLoginPassword, strEmailSenderName, dblBFEmpAllowance, lngEASetAndEPSSubmittedPeriod, blnEmailSmtpSSL, strEmailSenderAddress, dtmLastDateOfReportedInactivity, strEmailSubject, strEmailMessage, lngenmPortalStatus, lngWPKCompany, lngenmPortalRowStatus, lngEABroughtForwardPeriod, blnAEActionPlanCreated, blnAECostAnalysisProduced, blnAEEmployerDataVerified, blnAEDeclarationOfComplianceSubmitted, blnTalmevikToSubmitAEComms, blnTalmevikToProduceAELetters, strCompanyEmailSubject, strCompanyEmailMessage, lngenmPensionCalculated, blnNestRetrieveCurrentSetupDetails, lngenmMonthlyPayslipDateSetting, lngDayOfMonth, lngenmWeekInMonth, lngenmDayOfWeek, strAutoEnrolmentNotes, lngenmPayPeriodPRPType, strAutoEnrolmentLetter, strAutoEnrolmentInsert, strNonEnrolmentLetter, strPostponementLetter)
VALUES (@lngFKBankAccount, @lngFKLUPayFrequency, @lngFKLUBACSFileFormat, @lngFKContact, @lngFKPayslipReport, @strGLCode, @lngGLCodeCompanyLength, @lngGLCodeDivisionLength, @lngGLCodeDepartmentLength, @lngGLCodeLocationLength, @lngGLCodeEventLength, @lngGLCodeCompanyPosition, @lngGLCodeDivisionPosition, @lngGLCodeDepartmentPosition, @lngGLCodeLocationPosition, @lngGLCodeEventPosition, @strVPCompanyRef, @strCompanyName, @strAddress1, @strAddress2, @strAddress3, @strAddress4, @strPostcode, @strCountry, @strPhoneNumber, @strTaxRef, @strAutoPayRef, @strAutoPayAcNo, @strAutoPayCustomerNumber, @blnDepartment, @blnDivision, @blnLocation, @lngViewByDepartment, @lngViewByDivision, @lngViewByLocation, @lngNICMethod, @lngCalculationType, @blnSERelief, @blnForenamesOnPayslip, @blnDisplayForenames, @blnShowPayMethod, @blnPrintZeroNetPay, @strEOYPermit, @dblRounding, @lngStaffNoLength, @blnPayPeriodsAccepted, @blnClosed, @blnLocked, @blnTaxCodesUplifted, @blnPrintSecurityPayslipBoxes, @blnSortByStaffNumber, @blnSortByStaffName, @blnSortByCurrentTaxPeriod, @blnIncludeLeavers, @blnAlwaysExpandDisplayTree, @lngMigrationToNextTaxYear, @blnSinglePayslipPerPage, @blnShowBACSHeader, @lngSchemeType, @strECON, @strECONSuffix, @lngECONSchemeType, @dtmLockedDate, @strLockedBy, @dtmCreationDate, @dtmModificationDate, @strBACSDefaultPath, @blnShowHolidayPay, @blnShowEmployersPension, @blnPrintSalutation, @blnSuppressTitles, @blnShowAddressOnPayrollLabels, @blnPayifNoHours, @dblHolidayGPPer, @dblGrossPayLimit, @lngTreeViewDisplayOrder, @blnShowHolidayCredits, @strRemittersNarrative, @strBeneficiaryNarrative, @blnPageThrowSections, @blnSupressSupercededP11, @blnParallelRun, @blnBacsReportIncOpenedEmp, @dtmGoLiveDate, @lngFKTaxDistrict, @strCompanyGLCode, @blnDisableHolCreditWarning, @blnCalcAuditNINetRebate, @blnSuppressTitleShading, @blnHolCreditsIncStatPayments, @strSenderId, @strAuthenicationValue, @strP14UniqueID, @lngDefaultPayslipType, @blnEOYAccepted, @strClientNumber, @lngCompanyIndex, @lngAverageHoursPeriod, @lngFontSize, @blnShowEeCostIRRem, @blnEmployeePayAdvice, @lngFKSection, @strEmailAddress, @strAccountOfficeRef, @strAccountOffice, @strEmailPassword, @dtmCessationDate, @blnFBI2Registered, @blnCHAPSAdviceIndicator, @strCHAPSPaymentNarrative, @strEOYCorreleationID, @strEOYStatus, @strEOYP35PartCorreleationID, @strEOYP35PartStatus, @strEOYP14PartCorreleationID, @strEOYP14PartStatus, @strEOYError, @strEOYP35PartError, @strEOYP14PartError, @blnYTDIRRem, @strUserDefinedLabel1, @strUserDefinedLabel2, @strUserDefinedLabel3, @strUserDefinedLabel4, @strUserDefinedLabel5, @lngFKCompanyExtension, @blnWindowedOHPZ1, @strLogoLocation, @imgLogo, @strCoRegNo, @strVATNo, @strAccountNo, @blnPrePrintedStationary, @blnNonDisclosure, @lngNextInvoiceNo, @strPaymentTerms, @strInvoiceSchedule, @strInvoiceTemplate, @lngInvoiceLines, @strInvCellEmployeeNo, @strInvCellEmployeeName, @strInvCellPosition, @strInvCellDescription, @strInvCellRate, @strInvCellHours, @strInvCellValue, @strInvCellReference, @strInvCellCoRegNo, @strInvCellVATNo, @strInvCellInvoiceNo, @strInvCellInvoiceDate, @strInvCellPONumber, @strInvCellAccountNo, @strInvCellPaymentTerms, @strInvCellLogo, @strInvCellTotalNet, @strInvCellTotalVAT, @strInvCellInvoiceTotal, @lngInvoiceDetailStartRow, @strInvCellInvoiceHeading, @strInvoiceFolder, @strInvCellCustomerAddress, @blnSuppressTreeView, @strSubmissionSerialNo, @lngCompanyBacsNo, @blnShowERNI, @blnAllowHolAccRelease, @strTemplateRef, @lngMAMUTCompanyDatabaseID, @lngBasicPayAdjustment, @blnThreePartP45Stat, @lngBacsPaymentType, @blnExcludeOnHold, @blnShowErsNIEarnOnCalcAudit, @blnPrintBoxesOnMasterMailer, @blnBankOfAmericaFormat, @strCMECReference, @blnDEOFormat, @blnEncryptemail, @blnSuppressAddressOPHZ, @strAPACSBACSNumber, @strAutoReportsFolder, @blnEmailPayslipToEmp, @strPayFreqMigrated, @blnSalaried, @lngTargetPK, @blnRTIEnabled, @blnBACSTELIP, @lngFKRTILog, @blnRTIOnboarded, @blnFinalSubmissionSubmitted, @blnIrregularPayment, @strNormalHoursWorked, @blnHolidayHours, @dblHolsAllowance, @lngFKLUPaymentMethod, @dblPayRate, @dblStdHours, @lngFKLUPensionSchemeType, @lngFKLUNICode, @lngFKPensionFund, @strFaxNumber, @strWebsite, @blnHMRCPaymentQuarterly, @strWorkTimes, @strQuarterlyRptText, @strQuartRptModified, @strSignature, @blnPayDirect, @dblTotalDue, @dblEOYTotalSSPRecovery, @strFooter, @lngFKContactBureau, @blnTotalLinesOnUmbrella, @dtmDutyStart, @dtmDBPasingEnd, @lngWeeklyPostponement, @lngTwoWeeklyPostponement, @lngFourWeeklyPostponement, @lngMonthlyPostponement, @lngEASNumberOfParts, @strEASUniquePartID, @dtmEPSInactivityDate, @lngAnnualTaxMonth, @lngHMRCPayment, @blnSplitPAYEScheme, @blnOnePageCalcAuditReport, @blnForiegnTaxDeduction, @lngFKAdditionDeductionForiegnTax, @blnAllowTalmevikToAssessWorkers, @lngFKAEPensionSchemeType, @dtmThreeYearAnniversary, @blnStagingAssesmentRun, @lngEmploymentAllowance, @strCOTAXUTR, @strSAUTR, @lngFKBankAccountHMRC, @blnUseBankForHMRCREpayments, @blnBankAccountDetailsSentToHMRC, @dtmEmpAllowSubmissionDate, @blnMicroEmployerTempRelaxation, @blnPostponeAssessonStaging, @blnPostponeNewEmployees, @blnEnableEJPostponement, @blnPRPalignedToTaxperiod, @blnProRataAgreement, @dtmDelayAssessmentDate, @lngWeeklyPostponementNewEmp, @lngTwoWeeklyPostponementNewEmp, @lngFourWeeklyPostponementNewEmp, @lngMonthlyPostponementNewEmp, @lngPostponeAllNewEmps, @lngWeeklyPostponementEJ, @lngTwoWeeklyPostponementEJ, @lngFourWeeklyPostponementEJ, @lngMonthlyPostponementEJ, @lngPostponeAllEJs, @blnDefineOwnPostponementOnStaging, @blnWholeMonthPostponementOnNewEmp, @blnWholeMonthPostponementOnEJ, @lngEffectiveDateOption, @lngEmailDeliveryMethodEnum, @strEmailSmtpServer, @lngEmailSmtpPortNo, @strEmailLoginName, @strEmailLoginPassword, @strEmailSenderName, @dblBFEmpAllowance, @lngEASetAndEPSSubmittedPeriod, @blnEmailSmtpSSL, @strEmailSenderAddress, @dtmLastDateOfReportedInactivity, @strEmailSubject, @strEmailMessage, @lngenmPortalStatus, @lngWPKCompany, @lngenmPortalRowStatus, @lngEABroughtForwardPeriod, @blnAEActionPlanCreated, @blnAECostAnalysisProduced, @blnAEEmployerDataVerified, @blnAEDeclarationOfComplianceSubmitted, @blnTalmevikToSubmitAEComms, @blnTalmevikToProduceAELetters, @strCompanyEmailSubject, @strCompanyEmailMessage, @lngenmPensionCalculated, @blnNestRetrieveCurrentSetupDetails, @lngenmMonthlyPayslipDateSetting, @lngDayOfMonth, @lngenmWeekInMonth, @lngenmDayOfWeek, @strAutoEnrolmentNotes, @lngenmPayPeriodPRPType, @strAutoEnrolmentLetter, @strAutoEnrolmentInsert, @strNonEnrolmentLetter, @strPostponementLetter)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateCompany]
    @lngPK [int],
    @lngFKBankAccount [int],
    @lngFKLUPayFrequency [int],
    @lngFKLUBACSFileFormat [int],
    @lngFKContact [int],
    @lngFKPayslipReport [int],
    @strGLCode [nvarchar](255),
    @lngGLCodeCompanyLength [int],
    @lngGLCodeDivisionLength [int],
    @lngGLCodeDepartmentLength [int],
    @lngGLCodeLocationLength [int],
    @lngGLCodeEventLength [int],
    @lngGLCodeCompanyPosition [int],
    @lngGLCodeDivisionPosition [int],
    @lngGLCodeDepartmentPosition [int],
    @lngGLCodeLocationPosition [int],
    @lngGLCodeEventPosition [int],
    @strVPCompanyRef [nvarchar](255),
    @strCompanyName [nvarchar](255),
    @strAddress1 [nvarchar](255),
    @strAddress2 [nvarchar](255),
    @strAddress3 [nvarchar](255),
    @strAddress4 [nvarchar](255),
    @strPostcode [nvarchar](255),
    @strCountry [nvarchar](255),
    @strPhoneNumber [nvarchar](255),
    @strTaxRef [nvarchar](255),
    @strAutoPayRef [nvarchar](255),
    @strAutoPayAcNo [nvarchar](255),
    @strAutoPayCustomerNumber [nvarchar](255),
    @blnDepartment [bit],
    @blnDivision [bit],
    @blnLocation [bit],
    @lngViewByDepartment [int],
    @lngViewByDivision [int],
    @lngViewByLocation [int],
    @lngNICMethod [int],
    @lngCalculationType [int],
    @blnSERelief [bit],
    @blnForenamesOnPayslip [bit],
    @blnDisplayForenames [bit],
    @blnShowPayMethod [bit],
    @blnPrintZeroNetPay [bit],
    @strEOYPermit [nvarchar](255),
    @dblRounding [float],
    @lngStaffNoLength [int],
    @blnPayPeriodsAccepted [bit],
    @blnClosed [bit],
    @blnLocked [bit],
    @blnTaxCodesUplifted [bit],
    @blnPrintSecurityPayslipBoxes [bit],
    @blnSortByStaffNumber [bit],
    @blnSortByStaffName [bit],
    @blnSortByCurrentTaxPeriod [bit],
    @blnIncludeLeavers [bit],
    @blnAlwaysExpandDisplayTree [bit],
    @lngMigrationToNextTaxYear [int],
    @blnSinglePayslipPerPage [bit],
    @blnShowBACSHeader [bit],
    @lngSchemeType [int],
    @strECON [nvarchar](255),
    @strECONSuffix [nvarchar](255),
    @lngECONSchemeType [int],
    @dtmLockedDate [datetime],
    @strLockedBy [nvarchar](255),
    @dtmCreationDate [datetime],
    @dtmModificationDate [datetime],
    @strBACSDefaultPath [nvarchar](255),
    @blnShowHolidayPay [bit],
    @blnShowEmployersPension [bit],
    @blnPrintSalutation [bit],
    @blnSuppressTitles [bit],
    @blnShowAddressOnPayrollLabels [bit],
    @blnPayifNoHours [bit],
    @dblHolidayGPPer [float],
    @dblGrossPayLimit [float],
    @lngTreeViewDisplayOrder [int],
    @blnShowHolidayCredits [bit],
    @strRemittersNarrative [nvarchar](255),
    @strBeneficiaryNarrative [nvarchar](255),
    @blnPageThrowSections [bit],
    @blnSupressSupercededP11 [bit],
    @blnParallelRun [bit],
    @blnBacsReportIncOpenedEmp [bit],
    @dtmGoLiveDate [datetime],
    @lngFKTaxDistrict [int],
    @strCompanyGLCode [nvarchar](255),
    @blnDisableHolCreditWarning [bit],
    @blnCalcAuditNINetRebate [bit],
    @blnSuppressTitleShading [bit],
    @blnHolCreditsIncStatPayments [bit],
    @strSenderId [nvarchar](255),
    @strAuthenicationValue [nvarchar](255),
    @strP14UniqueID [nvarchar](255),
    @lngDefaultPayslipType [int],
    @blnEOYAccepted [bit],
    @strClientNumber [nvarchar](255),
    @lngCompanyIndex [int],
    @lngAverageHoursPeriod [int],
    @lngFontSize [int],
    @blnShowEeCostIRRem [bit],
    @blnEmployeePayAdvice [bit],
    @lngFKSection [int],
    @strEmailAddress [nvarchar](255),
    @strAccountOfficeRef [nvarchar](255),
    @strAccountOffice [nvarchar](255),
    @strEmailPassword [nvarchar](255),
    @dtmCessationDate [datetime],
    @blnFBI2Registered [bit],
    @blnCHAPSAdviceIndicator [bit],
    @strCHAPSPaymentNarrative [nvarchar](255),
    @strEOYCorreleationID [nvarchar](255),
    @strEOYStatus [nvarchar](255),
    @strEOYP35PartCorreleationID [nvarchar](255),
    @strEOYP35PartStatus [nvarchar](255),
    @strEOYP14PartCorreleationID [nvarchar](255),
    @strEOYP14PartStatus [nvarchar](255),
    @strEOYError [nvarchar](255),
    @strEOYP35PartError [nvarchar](255),
    @strEOYP14PartError [nvarchar](255),
    @blnYTDIRRem [bit],
    @strUserDefinedLabel1 [nvarchar](255),
    @strUserDefinedLabel2 [nvarchar](255),
    @strUserDefinedLabel3 [nvarchar](255),
    @strUserDefinedLabel4 [nvarchar](255),
    @strUserDefinedLabel5 [nvarchar](255),
    @lngFKCompanyExtension [int],
    @blnWindowedOHPZ1 [bit],
    @strLogoLocation [nvarchar](255),
    @imgLogo [varbinary](max),
    @strCoRegNo [nvarchar](255),
    @strVATNo [nvarchar](255),
    @strAccountNo [nvarchar](255),
    @blnPrePrintedStationary [bit],
    @blnNonDisclosure [bit],
    @lngNextInvoiceNo [int],
    @strPaymentTerms [nvarchar](255),
    @strInvoiceSchedule [nvarchar](255),
    @strInvoiceTemplate [nvarchar](255),
    @lngInvoiceLines [int],
    @strInvCellEmployeeNo [nvarchar](255),
    @strInvCellEmployeeName [nvarchar](255),
    @strInvCellPosition [nvarchar](255),
    @strInvCellDescription [nvarchar](255),
    @strInvCellRate [nvarchar](255),
    @strInvCellHours [nvarchar](255),
    @strInvCellValue [nvarchar](255),
    @strInvCellReference [nvarchar](255),
    @strInvCellCoRegNo [nvarchar](255),
    @strInvCellVATNo [nvarchar](255),
    @strInvCellInvoiceNo [nvarchar](255),
    @strInvCellInvoiceDate [nvarchar](255),
    @strInvCellPONumber [nvarchar](255),
    @strInvCellAccountNo [nvarchar](255),
    @strInvCellPaymentTerms [nvarchar](255),
    @strInvCellLogo [nvarchar](255),
    @strInvCellTotalNet [nvarchar](255),
    @strInvCellTotalVAT [nvarchar](255),
    @strInvCellInvoiceTotal [nvarchar](255),
    @lngInvoiceDetailStartRow [int],
    @strInvCellInvoiceHeading [nvarchar](255),
    @strInvoiceFolder [nvarchar](255),
    @strInvCellCustomerAddress [nvarchar](255),
    @blnSuppressTreeView [bit],
    @strSubmissionSerialNo [nvarchar](255),
    @lngCompanyBacsNo [int],
    @blnShowERNI [bit],
    @blnAllowHolAccRelease [bit],
    @strTemplateRef [nvarchar](255),
    @lngMAMUTCompanyDatabaseID [int],
    @lngBasicPayAdjustment [int],
    @blnThreePartP45Stat [bit],
    @lngBacsPaymentType [int],
    @blnExcludeOnHold [bit],
    @blnShowErsNIEarnOnCalcAudit [bit],
    @blnPrintBoxesOnMasterMailer [bit],
    @blnBankOfAmericaFormat [bit],
    @strCMECReference [nvarchar](255),
    @blnDEOFormat [bit],
    @blnEncryptemail [bit],
    @blnSuppressAddressOPHZ [bit],
    @strAPACSBACSNumber [nvarchar](255),
    @strAutoReportsFolder [nvarchar](255),
    @blnEmailPayslipToEmp [bit],
    @strPayFreqMigrated [nvarchar](255),
    @blnSalaried [bit],
    @lngTargetPK [int],
    @blnRTIEnabled [bit],
    @blnBACSTELIP [bit],
    @lngFKRTILog [int],
    @blnRTIOnboarded [bit],
    @blnFinalSubmissionSubmitted [bit],
    @blnIrregularPayment [bit],
    @strNormalHoursWorked [nvarchar](255),
    @blnHolidayHours [bit],
    @dblHolsAllowance [float],
    @lngFKLUPaymentMethod [int],
    @dblPayRate [float],
    @dblStdHours [float],
    @lngFKLUPensionSchemeType [int],
    @lngFKLUNICode [int],
    @lngFKPensionFund [int],
    @strFaxNumber [nvarchar](255),
    @strWebsite [nvarchar](255),
    @blnHMRCPaymentQuarterly [bit],
    @strWorkTimes [nvarchar](255),
    @strQuarterlyRptText [nvarchar](255),
    @strQuartRptModified [nvarchar](255),
    @strSignature [nvarchar](255),
    @blnPayDirect [bit],
    @dblTotalDue [float],
    @dblEOYTotalSSPRecovery [float],
    @strFooter [nvarchar](255),
    @lngFKContactBureau [int],
    @blnTotalLinesOnUmbrella [bit],
    @dtmDutyStart [datetime],
    @dtmDBPasingEnd [datetime],
    @lngWeeklyPostponement [int],
    @lngTwoWeeklyPostponement [int],
    @lngFourWeeklyPostponement [int],
    @lngMonthlyPostponement [int],
    @lngEASNumberOfParts [int],
    @strEASUniquePartID [nvarchar](255),
    @dtmEPSInactivityDate [datetime],
    @lngAnnualTaxMonth [int],
    @lngHMRCPayment [int],
    @blnSplitPAYEScheme [bit],
    @blnOnePageCalcAuditReport [bit],
    @blnForiegnTaxDeduction [bit],
    @lngFKAdditionDeductionForiegnTax [int],
    @blnAllowTalmevikToAssessWorkers [bit],
    @lngFKAEPensionSchemeType [int],
    @dtmThreeYearAnniversary [datetime],
    @blnStagingAssesmentRun [bit],
    @lngEmploymentAllowance [int],
    @strCOTAXUTR [nvarchar](255),
    @strSAUTR [nvarchar](255),
    @lngFKBankAccountHMRC [int],
    @blnUseBankForHMRCREpayments [bit],
    @blnBankAccountDetailsSentToHMRC [bit],
    @dtmEmpAllowSubmissionDate [datetime],
    @blnMicroEmployerTempRelaxation [bit],
    @blnPostponeAssessonStaging [bit],
    @blnPostponeNewEmployees [bit],
    @blnEnableEJPostponement [bit],
    @blnPRPalignedToTaxperiod [bit],
    @blnProRataAgreement [bit],
    @dtmDelayAssessmentDate [datetime],
    @lngWeeklyPostponementNewEmp [int],
    @lngTwoWeeklyPostponementNewEmp [int],
    @lngFourWeeklyPostponementNewEmp [int],
    @lngMonthlyPostponementNewEmp [int],
    @lngPostponeAllNewEmps [int],
    @lngWeeklyPostponementEJ [int],
    @lngTwoWeeklyPostponementEJ [int],
    @lngFourWeeklyPostponementEJ [int],
    @lngMonthlyPostponementEJ [int],
    @lngPostponeAllEJs [int],
    @blnDefineOwnPostponementOnStaging [bit],
    @blnWholeMonthPostponementOnNewEmp [bit],
    @blnWholeMonthPostponementOnEJ [bit],
    @lngEffectiveDateOption [int],
    @lngEmailDeliveryMethodEnum [int],
    @strEmailSmtpServer [nvarchar](255),
    @lngEmailSmtpPortNo [int],
    @strEmailLoginName [nvarchar](255),
    @strEmailLoginPassword [nvarchar](255),
    @strEmailSenderName [nvarchar](255),
    @dblBFEmpAllowance [float],
    @lngEASetAndEPSSubmittedPeriod [int],
    @blnEmailSmtpSSL [bit],
    @strEmailSenderAddress [nvarchar](255),
    @dtmLastDateOfReportedInactivity [datetime],
    @strEmailSubject [nvarchar](255),
    @strEmailMessage [nvarchar](255),
    @lngenmPortalStatus [int],
    @lngWPKCompany [int],
    @lngenmPortalRowStatus [int],
    @lngEABroughtForwardPeriod [int],
    @blnAEActionPlanCreated [bit],
    @blnAECostAnalysisProduced [bit],
    @blnAEEmployerDataVerified [bit],
    @blnAEDeclarationOfComplianceSubmitted [bit],
    @blnTalmevikToSubmitAEComms [bit],
    @blnTalmevikToProduceAELetters [bit],
    @strCompanyEmailSubject [nvarchar](255),
    @strCompanyEmailMessage [nvarchar](255),
    @lngenmPensionCalculated [int],
    @blnNestRetrieveCurrentSetupDetails [bit],
    @lngenmMonthlyPayslipDateSetting [int],
    @lngDayOfMonth [int],
    @lngenmWeekInMonth [int],
    @lngenmDayOfWeek [int],
    @strAutoEnrolmentNotes [nvarchar](255),
    @lngenmPayPeriodPRPType [int],
    @strAutoEnrolmentLetter [nvarchar](255),
    @strAutoEnrolmentInsert [nvarchar](255),
    @strNonEnrolmentLetter [nvarchar](255),
    @strPostponementLetter [nvarchar](255)
AS
UPDATE [dbo].[tblCompany]
SET lngFKBankAccount = @lngFKBankAccount,
    lngFKLUPayFrequency = @lngFKLUPayFrequency,
    lngFKLUBACSFileFormat = @lngFKLUBACSFileFormat,
    lngFKContact = @lngFKContact,
    lngFKPayslipReport = @lngFKPayslipReport,
    strGLCode = @strGLCode,
    lngGLCodeCompanyLength = @lngGLCodeCompanyLength,
    lngGLCodeDivisionLength = @lngGLCodeDivisionLength,
    lngGLCodeDepartmentLength = @lngGLCodeDepartmentLength,
    lngGLCodeLocationLength = @lngGLCodeLocationLength,
    lngGLCodeEventLength = @lngGLCodeEventLength,
    lngGLCodeCompanyPosition = @lngGLCodeCompanyPosition,
    lngGLCodeDivisionPosition = @lngGLCodeDivisionPosition,
    lngGLCodeDepartmentPosition = @lngGLCodeDepartmentPosition,
    lngGLCodeLocationPosition = @lngGLCodeLocationPosition,
    lngGLCodeEventPosition = @lngGLCodeEventPosition,
    strVPCompanyRef = @strVPCompanyRef,
    strCompanyName = @strCompanyName,
    strAddress1 = @strAddress1,
    strAddress2 = @strAddress2,
    strAddress3 = @strAddress3,
    strAddress4 = @strAddress4,
    strPostcode = @strPostcode,
    strCountry = @strCountry,
    strPhoneNumber = @strPhoneNumber,
    strTaxRef = @strTaxRef,
    strAutoPayRef = @strAutoPayRef,
    strAutoPayAcNo = @strAutoPayAcNo,
    strAutoPayCustomerNumber = @strAutoPayCustomerNumber,
    blnDepartment = @blnDepartment,
    blnDivision = @blnDivision,
    blnLocation = @blnLocation,
    lngViewByDepartment = @lngViewByDepartment,
    lngViewByDivision = @lngViewByDivision,
    lngViewByLocation = @lngViewByLocation,
    lngNICMethod = @lngNICMethod,
    lngCalculationType = @lngCalculationType,
    blnSERelief = @blnSERelief,
    blnForenamesOnPayslip = @blnForenamesOnPayslip,
    blnDisplayForenames = @blnDisplayForenames,
    blnShowPayMethod = @blnShowPayMethod,
    blnPrintZeroNetPay = @blnPrintZeroNetPay,
    strEOYPermit = @strEOYPermit,
    dblRounding = @dblRounding,
    lngStaffNoLength = @lngStaffNoLength,
    blnPayPeriodsAccepted = @blnPayPeriodsAccepted,
    blnClosed = @blnClosed,
    blnLocked = @blnLocked,
    blnTaxCodesUplifted = @blnTaxCodesUplifted,
    blnPrintSecurityPayslipBoxes = @blnPrintSecurityPayslipBoxes,
    blnSortByStaffNumber = @blnSortByStaffNumber,
    blnSortByStaffName = @blnSortByStaffName,
    blnSortByCurrentTaxPeriod = @blnSortByCurrentTaxPeriod,
    blnIncludeLeavers = @blnIncludeLeavers,
    blnAlwaysExpandDisplayTree = @blnAlwaysExpandDisplayTree,
    lngMigrationToNextTaxYear = @lngMigrationToNextTaxYear,
    blnSinglePayslipPerPage = @blnSinglePayslipPerPage,
    blnShowBACSHeader = @blnShowBACSHeader,
    lngSchemeType = @lngSchemeType,
    strECON = @strECON,
    strECONSuffix = @strECONSuffix,
    lngECONSchemeType = @lngECONSchemeType,
    dtmLockedDate = @dtmLockedDate,
    strLockedBy = @strLockedBy,
    dtmCreationDate = @dtmCreationDate,
    dtmModificationDate = @dtmModificationDate,
    strBACSDefaultPath = @strBACSDefaultPath,
    blnShowHolidayPay = @blnShowHolidayPay,
    blnShowEmployersPension = @blnShowEmployersPension,
    blnPrintSalutation = @blnPrintSalutation,
    blnSuppressTitles = @blnSuppressTitles,
    blnShowAddressOnPayrollLabels = @blnShowAddressOnPayrollLabels,
    blnPayifNoHours = @blnPayifNoHours,
    dblHolidayGPPer = @dblHolidayGPPer,
    dblGrossPayLimit = @dblGrossPayLimit,
    lngTreeViewDisplayOrder = @lngTreeViewDisplayOrder,
    blnShowHolidayCredits = @blnShowHolidayCredits,
    strRemittersNarrative = @strRemittersNarrative,
    strBeneficiaryNarrative = @strBeneficiaryNarrative,
    blnPageThrowSections = @blnPageThrowSections,
    blnSupressSupercededP11 = @blnSupressSupercededP11,
    blnParallelRun = @blnParallelRun,
    blnBacsReportIncOpenedEmp = @blnBacsReportIncOpenedEmp,
    dtmGoLiveDate = @dtmGoLiveDate,
    lngFKTaxDistrict = @lngFKTaxDistrict,
    strCompanyGLCode = @strCompanyGLCode,
    blnDisableHolCreditWarning = @blnDisableHolCreditWarning,
    blnCalcAuditNINetRebate = @blnCalcAuditNINetRebate,
    blnSuppressTitleShading = @blnSuppressTitleShading,
    blnHolCreditsIncStatPayments = @blnHolCreditsIncStatPayments,
    strSenderId = @strSenderId,
    strAuthenicationValue = @strAuthenicationValue,
    strP14UniqueID = @strP14UniqueID,
    lngDefaultPayslipType = @lngDefaultPayslipType,
    blnEOYAccepted = @blnEOYAccepted,
    strClientNumber = @strClientNumber,
    lngCompanyIndex = @lngCompanyIndex,
    lngAverageHoursPeriod = @lngAverageHoursPeriod,
    lngFontSize = @lngFontSize,
    blnShowEeCostIRRem = @blnShowEeCostIRRem,
    blnEmployeePayAdvice = @blnEmployeePayAdvice,
    lngFKSection = @lngFKSection,
    strEmailAddress = @strEmailAddress,
    strAccountOfficeRef = @strAccountOfficeRef,
    strAccountOffice = @strAccountOffice,
    strEmailPassword = @strEmailPassword,
    dtmCessationDate = @dtmCessationDate,
    blnFBI2Registered = @blnFBI2Registered,
    blnCHAPSAdviceIndicator = @blnCHAPSAdviceIndicator,
    strCHAPSPaymentNarrative = @strCHAPSPaymentNarrative,
    strEOYCorreleationID = @strEOYCorreleationID,
    strEOYStatus = @strEOYStatus,
    strEOYP35PartCorreleationID = @strEOYP35PartCorreleationID,
    strEOYP35PartStatus = @strEOYP35PartStatus,
    strEOYP14PartCorreleationID = @strEOYP14PartCorreleationID,
    strEOYP14PartStatus = @strEOYP14PartStatus,
    strEOYError = @strEOYError,
    strEOYP35PartError = @strEOYP35PartError,
    strEOYP14PartError = @strEOYP14PartError,
    blnYTDIRRem = @blnYTDIRRem,
    strUserDefinedLabel1 = @strUserDefinedLabel1,
    strUserDefinedLabel2 = @strUserDefinedLabel2,
    strUserDefinedLabel3 = @strUserDefinedLabel3,
    strUserDefinedLabel4 = @strUserDefinedLabel4,
    strUserDefinedLabel5 = @strUserDefinedLabel5,
    lngFKCompanyExtension = @lngFKCompanyExtension,
    blnWindowedOHPZ1 = @blnWindowedOHPZ1,
    strLogoLocation = @strLogoLocation,
    imgLogo = @imgLogo,
    strCoRegNo = @strCoRegNo,
    strVATNo = @strVATNo,
    strAccountNo = @strAccountNo,
    blnPrePrintedStationary = @blnPrePrintedStationary,
    blnNonDisclosure = @blnNonDisclosure,
    lngNextInvoiceNo = @lngNextInvoiceNo,
    strPaymentTerms = @strPaymentTerms,
    strInvoiceSchedule = @strInvoiceSchedule,
    strInvoiceTemplate = @strInvoiceTemplate,
    lngInvoiceLines = @lngInvoiceLines,
    strInvCellEmployeeNo = @strInvCellEmployeeNo,
    strInvCellEmployeeName = @strInvCellEmployeeName,
    strInvCellPosition = @strInvCellPosition,
    strInvCellDescription = @strInvCellDescription,
    strInvCellRate = @strInvCellRate,
    strInvCellHours = @strInvCellHours,
    strInvCellValue = @strInvCellValue,
    strInvCellReference = @strInvCellReference,
    strInvCellCoRegNo = @strInvCellCoRegNo,
    strInvCellVATNo = @strInvCellVATNo,
    strInvCellInvoiceNo = @strInvCellInvoiceNo,
    strInvCellInvoiceDate = @strInvCellInvoiceDate,
    strInvCellPONumber = @strInvCellPONumber,
    strInvCellAccountNo = @strInvCellAccountNo,
    strInvCellPaymentTerms = @strInvCellPaymentTerms,
    strInvCellLogo = @strInvCellLogo,
    strInvCellTotalNet = @strInvCellTotalNet,
    strInvCellTotalVAT = @strInvCellTotalVAT,
    strInvCellInvoiceTotal = @strInvCellInvoiceTotal,
    lngInvoiceDetailStartRow = @lngInvoiceDetailStartRow,
    strInvCellInvoiceHeading = @strInvCellInvoiceHeading,
    strInvoiceFolder = @strInvoiceFolder,
    strInvCellCustomerAddress = @strInvCellCustomerAddress,
    blnSuppressTreeView = @blnSuppressTreeView,
    strSubmissionSerialNo = @strSubmissionSerialNo,
    lngCompanyBacsNo = @lngCompanyBacsNo,
    blnShowERNI = @blnShowERNI,
    blnAllowHolAccRelease = @blnAllowHolAccRelease,
    strTemplateRef = @strTemplateRef,
    lngMAMUTCompanyDatabaseID = @lngMAMUTCompanyDatabaseID,
    lngBasicPayAdjustment = @lngBasicPayAdjustment,
    blnThreePartP45Stat = @blnThreePartP45Stat,
    lngBacsPaymentType = @lngBacsPaymentType,
    blnExcludeOnHold = @blnExcludeOnHold,
    blnShowErsNIEarnOnCalcAudit = @blnShowErsNIEarnOnCalcAudit,
    blnPrintBoxesOnMasterMailer = @blnPrintBoxesOnMasterMailer,
    blnBankOfAmericaFormat = @blnBankOfAmericaFormat,
    strCMECReference = @strCMECReference,
    blnDEOFormat = @blnDEOFormat,
    blnEncryptemail = @blnEncryptemail,
    blnSuppressAddressOPHZ = @blnSuppressAddressOPHZ,
    strAPACSBACSNumber = @strAPACSBACSNumber,
    strAutoReportsFolder = @strAutoReportsFolder,
    blnEmailPayslipToEmp = @blnEmailPayslipToEmp,
    strPayFreqMigrated = @strPayFreqMigrated,
    blnSalaried = @blnSalaried,
    lngTargetPK = @lngTargetPK,
    blnRTIEnabled = @blnRTIEnabled,
    blnBACSTELIP = @blnBACSTELIP,
    lngFKRTILog = @lngFKRTILog,
    blnRTIOnboarded = @blnRTIOnboarded,
    blnFinalSubmissionSubmitted = @blnFinalSubmissionSubmitted,
    blnIrregularPayment = @blnIrregularPayment,
    strNormalHoursWorked = @strNormalHoursWorked,
    blnHolidayHours = @blnHolidayHours,
    dblHolsAllowance = @dblHolsAllowance,
    lngFKLUPaymentMethod = @lngFKLUPaymentMethod,
    dblPayRate = @dblPayRate,
    dblStdHours = @dblStdHours,
    lngFKLUPensionSchemeType = @lngFKLUPensionSchemeType,
    lngFKLUNICode = @lngFKLUNICode,
    lngFKPensionFund = @lngFKPensionFund,
    strFaxNumber = @strFaxNumber,
    strWebsite = @strWebsite,
    blnHMRCPaymentQuarterly = @blnHMRCPaymentQuarterly,
    strWorkTimes = @strWorkTimes,
    strQuarterlyRptText = @strQuarterlyRptText,
    strQuartRptModified = @strQuartRptModified,
    strSignature = @strSignature,
    blnPayDirect = @blnPayDirect,
    dblTotalDue = @dblTotalDue,
    dblEOYTotalSSPRecovery = @dblEOYTotalSSPRecovery,
    strFooter = @strFooter,
    lngFKContactBureau = @lngFKContactBureau,
    blnTotalLinesOnUmbrella = @blnTotalLinesOnUmbrella,
    dtmDutyStart = @dtmDutyStart,
    dtmDBPasingEnd = @dtmDBPasingEnd,
    lngWeeklyPostponement = @lngWeeklyPostponement,
    lngTwoWeeklyPostponement = @lngTwoWeeklyPostponement,
    lngFourWeeklyPostponement = @lngFourWeeklyPostponement,
    lngMonthlyPostponement = @lngMonthlyPostponement,
    lngEASNumberOfParts = @lngEASNumberOfParts,
    strEASUniquePartID = @strEASUniquePartID,
    dtmEPSInactivityDate = @dtmEPSInactivityDate,
    lngAnnualTaxMonth = @lngAnnualTaxMonth,
    lngHMRCPayment = @lngHMRCPayment,
    blnSplitPAYEScheme = @blnSplitPAYEScheme,
    blnOnePageCalcAuditReport = @blnOnePageCalcAuditReport,
    blnForiegnTaxDeduction = @blnForiegnTaxDeduction,
    lngFKAdditionDeductionForiegnTax = @lngFKAdditionDeductionForiegnTax,
    blnAllowTalmevikToAssessWorkers = @blnAllowTalmevikToAssessWorkers,
    lngFKAEPensionSchemeType = @lngFKAEPensionSchemeType,
    dtmThreeYearAnniversary = @dtmThreeYearAnniversary,
    blnStagingAssesmentRun = @blnStagingAssesmentRun,
    lngEmploymentAllowance = @lngEmploymentAllowance,
    strCOTAXUTR = @strCOTAXUTR,
    strSAUTR = @strSAUTR,
    lngFKBankAccountHMRC = @lngFKBankAccountHMRC,
    blnUseBankForHMRCREpayments = @blnUseBankForHMRCREpayments,
    blnBankAccountDetailsSentToHMRC = @blnBankAccountDetailsSentToHMRC,
    dtmEmpAllowSubmissionDate = @dtmEmpAllowSubmissionDate,
    blnMicroEmployerTempRelaxation = @blnMicroEmployerTempRelaxation,
    blnPostponeAssessonStaging = @blnPostponeAssessonStaging,
    blnPostponeNewEmployees = @blnPostponeNewEmployees,
    blnEnableEJPostponement = @blnEnableEJPostponement,
    blnPRPalignedToTaxperiod = @blnPRPalignedToTaxperiod,
    blnProRataAgreement = @blnProRataAgreement,
    dtmDelayAssessmentDate = @dtmDelayAssessmentDate,
    lngWeeklyPostponementNewEmp = @lngWeeklyPostponementNewEmp,
    lngTwoWeeklyPostponementNewEmp = @lngTwoWeeklyPostponementNewEmp,
    lngFourWeeklyPostponementNewEmp = @lngFourWeeklyPostponementNewEmp,
    lngMonthlyPostponementNewEmp = @lngMonthlyPostponementNewEmp,
    lngPostponeAllNewEmps = @lngPostponeAllNewEmps,
    lngWeeklyPostponementEJ = @lngWeeklyPostponementEJ,
    lngTwoWeeklyPostponementEJ = @lngTwoWeeklyPostponementEJ,
    lngFourWeeklyPostponementEJ = @lngFourWeeklyPostponementEJ,
    lngMonthlyPostponementEJ = @lngMonthlyPostponementEJ,
    lngPostponeAllEJs = @lngPostponeAllEJs,
    blnDefineOwnPostponementOnStaging = @blnDefineOwnPostponementOnStaging,
    blnWholeMonthPostponementOnNewEmp = @blnWholeMonthPostponementOnNewEmp,
    blnWholeMonthPostponementOnEJ = @blnWholeMonthPostponementOnEJ,
    lngEffectiveDateOption = @lngEffectiveDateOption,
    lngEmailDeliveryMethodEnum = @lngEmailDeliveryMethodEnum,
    strEmailSmtpServer = @strEmailSmtpServer,
    lngEmailSmtpPortNo = @lngEmailSmtpPortNo,
    strEmailLoginName = @strEmailLoginName,
    strEmailLoginPassword = @strEmailLoginPassword,
    strEmailSenderName = @strEmailSenderName,
    dblBFEmpAllowance = @dblBFEmpAllowance,
    lngEASetAndEPSSubmittedPeriod = @lngEASetAndEPSSubmittedPeriod,
    blnEmailSmtpSSL = @blnEmailSmtpSSL,
    strEmailSenderAddress = @strEmailSenderAddress,
    dtmLastDateOfReportedInactivity = @dtmLastDateOfReportedInactivity,
    strEmailSubject = @strEmailSubject,
    strEmailMessage = @strEmailMessage,
    lngenmPortalStatus = @lngenmPortalStatus,
    lngWPKCompany = @lngWPKCompany,
    lngenmPortalRowStatus = @lngenmPortalRowStatus,
    lngEABroughtForwardPeriod = @lngEABroughtForwardPeriod,
    blnAEActionPlanCreated = @blnAEActionPlanCreated,
    blnAECostAnalysisProduced = @blnAECostAnalysisProduced,
    blnAEEmployerDataVerified = @blnAEEmployerDataVerified,
    blnAEDeclarationOfComplianceSubmitted = @blnAEDeclarationOfComplianceSubmitted,
    blnTalmevikToSubmitAEComms = @blnTalmevikToSubmitAEComms,
    blnTalmevikToProduceAELetters = @blnTalmevikToProduceAELetters,
    strCompanyEmailSubject = @strCompanyEmailSubject,
    strCompanyEmailMessage = @strCompanyEmailMessage,
    lngenmPensionCalculated = @lngenmPensionCalculated,
    blnNestRetrieveCurrentSetupDetails = @blnNestRetrieveCurrentSetupDetails,
    lngenmMonthlyPayslipDateSetting = @lngenmMonthlyPayslipDateSetting,
    lngDayOfMonth = @lngDayOfMonth,
    lngenmWeekInMonth = @lngenmWeekInMonth,
    lngenmDayOfWeek = @lngenmDayOfWeek,
    strAutoEnrolmentNotes = @strAutoEnrolmentNotes,
    lngenmPayPeriodPRPType = @lngenmPayPeriodPRPType,
    strAutoEnrolmentLetter = @strAutoEnrolmentLetter,
    strAutoEnrolmentInsert = @strAutoEnrolmentInsert,
    strNonEnrolmentLetter = @strNonEnrolmentLetter,
    strPostponementLetter = @strPostponementLetter
WHERE lngPKCompany = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyByAEPensionSchemeType]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblCompany]
WHERE lngFKAEPensionSchemeType = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyByAdditionDeductionForiegnTax]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblCompany]
WHERE lngFKAdditionDeductionForiegnTax = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyByBankAccount]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblCompany]
WHERE lngFKBankAccount = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyByBankAccountHMRC]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblCompany]
WHERE lngFKBankAccountHMRC = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyByCompanyExtension]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblCompany]
WHERE lngFKCompanyExtension = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyByContact]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblCompany]
WHERE lngFKContact = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyByContactBureau]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblCompany]
WHERE lngFKContactBureau = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyByLUBACSFileFormat]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblCompany]
WHERE lngFKLUBACSFileFormat = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyByLUNICode]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblCompany]
WHERE lngFKLUNICode = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyByLUPayFrequency]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblCompany]
WHERE lngFKLUPayFrequency = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyByLUPaymentMethod]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblCompany]
WHERE lngFKLUPaymentMethod = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyByLUPensionSchemeType]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblCompany]
WHERE lngFKLUPensionSchemeType = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyByPayslipReport]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblCompany]
WHERE lngFKPayslipReport = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyByPensionFund]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblCompany]
WHERE lngFKPensionFund = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyByRTILog]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblCompany]
WHERE lngFKRTILog = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyBySection]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblCompany]
WHERE lngFKSection = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyByTaxDistrict]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblCompany]
WHERE lngFKTaxDistrict = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyByAEPensionSchemeType]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompany]
WHERE lngFKAEPensionSchemeType = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyByAdditionDeductionForiegnTax]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompany]
WHERE lngFKAdditionDeductionForiegnTax = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyByBankAccount]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompany]
WHERE lngFKBankAccount = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyByBankAccountHMRC]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompany]
WHERE lngFKBankAccountHMRC = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyByCompanyExtension]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompany]
WHERE lngFKCompanyExtension = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyByContact]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompany]
WHERE lngFKContact = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyByContactBureau]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompany]
WHERE lngFKContactBureau = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyByLUBACSFileFormat]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompany]
WHERE lngFKLUBACSFileFormat = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyByLUNICode]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompany]
WHERE lngFKLUNICode = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyByLUPayFrequency]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompany]
WHERE lngFKLUPayFrequency = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyByLUPaymentMethod]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompany]
WHERE lngFKLUPaymentMethod = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyByLUPensionSchemeType]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompany]
WHERE lngFKLUPensionSchemeType = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyByPayslipReport]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompany]
WHERE lngFKPayslipReport = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyByPensionFund]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompany]
WHERE lngFKPensionFund = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyByRTILog]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompany]
WHERE lngFKRTILog = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyBySection]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompany]
WHERE lngFKSection = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyByTaxDistrict]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompany]
WHERE lngFKTaxDistrict = @lngFK
GO

CREATE PROCEDURE [dbo].[spxSelectEmploymentAllowanceTotals]
    @lngStartPeriod [int],
    @lngEndPeriod [int],
    @lngFKUser [int]
AS
SELECT c.lngPKCompany, c.strCompanyName, SUM(t.dblEmploymentAllowance) AS dblEmploymentAllowance
FROM [dbo].[tblCompany] c
INNER JOIN [dbo].[tblEOYTotal] t ON t.lngFKCompany = c.lngPKCompany
WHERE c.lngPKCompany IN (SELECT lngID FROM [dbo].[tblSelectionKey]
WHERE lngFKUser = @lngFKUser)
    AND t.lngMonthNumber BETWEEN @lngStartPeriod AND @lngEndPeriod
GROUP BY c.lngPKCompany, c.strCompanyName
GO

CREATE PROCEDURE [dbo].[spxSelectIRPaymentsTotalsUsingtblSelectionKey]
    @lngFKCompany [int],
    @lngFKUser [int],
    @lngStartPayPeriod [int],
    @lngEndPayPeriod [int]
AS
SELECT c.lngPKCompany, c.strCompanyName, SUM(t.dblIRPayment) AS dblIRPayment
FROM [dbo].[tblCompany] c
INNER JOIN [dbo].[tblEOYTotal] t ON t.lngFKCompany = c.lngPKCompany
WHERE (c.lngPKCompany = @lngFKCompany OR (@lngFKCompany = 0 AND c.lngPKCompany IN (SELECT lngID FROM [dbo].[tblSelectionKey]
WHERE lngFKUser = @lngFKUser)))
    AND t.lngMonthNumber BETWEEN @lngStartPayPeriod AND @lngEndPayPeriod
GROUP BY c.lngPKCompany, c.strCompanyName
GO

CREATE PROCEDURE [dbo].[spxSelectCompanyKeyFields]
    @lngenmOrder [int]
AS
SELECT *
FROM (SELECT lngPKCompany, strCompanyName, lngFKSection, blnClosed
    FROM [dbo].[tblCompany]) AS vwCompanyKeyFields
ORDER BY CASE WHEN @lngenmOrder = 1 THEN strCompanyName END DESC, CASE WHEN @lngenmOrder <> 1 THEN strCompanyName END
GO

CREATE PROCEDURE [dbo].[spxSelectCompanyKeyFieldsBySection]
    @lngenmOrder [int],
    @lngFKSection [int]
AS
SELECT *
FROM (SELECT lngPKCompany, strCompanyName, lngFKSection, blnClosed
    FROM [dbo].[tblCompany]) AS vwCompanyKeyFields
WHERE lngFKSection = @lngFKSection
ORDER BY CASE WHEN @lngenmOrder = 1 THEN strCompanyName END DESC, CASE WHEN @lngenmOrder <> 1 THEN strCompanyName END
GO

CREATE PROCEDURE [dbo].[spxSelectSubContractorTotalsUsingtblSelectionKey]
    @lngStartPeriod [int],
    @lngEndPeriod [int],
    @lngFKUser [int]
AS
SELECT e.lngPKEmployee, e.lngFKCompany, e.strSurname, e.strForenames, SUM(p.dblGrossPay) AS dblGrossPay, SUM(p.dblCISDeduction) AS dblCISDeduction
FROM [dbo].[tblEmployee] e
INNER JOIN [dbo].[tblPay] p ON p.lngFKEmployee = e.lngPKEmployee
WHERE e.blnSubcontractor = 1 AND e.lngFKCompany IN (SELECT lngID FROM [dbo].[tblSelectionKey]
WHERE lngFKUser = @lngFKUser)
    AND p.lngTaxWM BETWEEN @lngStartPeriod AND @lngEndPeriod
GROUP BY e.lngPKEmployee, e.lngFKCompany, e.strSurname, e.strForenames
GO

-- The portal readers: the view vwPortalCompany, written as a subquery, gives the columns of
-- dstxPortalCompany; a row waits for upload while its lngenmPortalRowStatus is not 0.

CREATE PROCEDURE [dbo].[spxSelectPortalCompany]
    @lngPK [int]
AS
SELECT blnAllowQtacToAssessWorkers,
       blnClosed,
       blnDefineOwnPostponementOnStaging,
       blnDisplayForenames,
       blnEnableEJPostponement,
       blnForenamesOnPayslip,
       blnPRPalignedToTaxperiod,
       blnPostponeAssessonStaging,
       blnPostponeNewEmployees,
       blnProRataAgreement,
       blnSERelief,
       blnWholeMonthPostponementOnEJ,
       blnWholeMonthPostponementOnNewEmp,
       dtmDelayAssessmentDate,
       dtmDutyStart,
       dtmThreeYearAnniversary,
       lngEmploymentAllowance,
       lngFKAEPensionSchemeType,
       lngFKTaxDistrict,
       lngFourWeeklyPostponement,
       lngFourWeeklyPostponementEJ,
       lngFourWeeklyPostponementNewEmp,
       lngMonthlyPostponement,
       lngMonthlyPostponementEJ,
       lngMonthlyPostponementNewEmp,
       lngPostponeAllEJs,
       lngPostponeAllNewEmps,
       lngTwoWeeklyPostponement,
       lngTwoWeeklyPostponementEJ,
       lngTwoWeeklyPostponementNewEmp,
       lngWPKCompany,
       lngWeeklyPostponement,
       lngWeeklyPostponementEJ,
       lngWeeklyPostponementNewEmp,
       lngenmPortalRowStatus,
       lngenmPortalStatus,
       strAccountNo,
       strAccountOffice,
       strAccountOfficeRef,
       strAddress1,
       strAddress2,
       strAddress3,
       strAddress4,
       strCoRegNo,
       strCountry,
       strPhoneNumber,
       strPostcode,
       strTaxRef,
       strVATNo,
       lngPKCompany,
       strCompanyName
FROM (SELECT *, blnAllowTalmevikToAssessWorkers AS blnAllowQtacToAssessWorkers
    FROM [dbo].[tblCompany]) AS vwPortalCompany
WHERE lngPKCompany = @lngPK
GO

CREATE PROCEDURE [dbo].[spxSelectPortalCompanyAll]
AS
SELECT blnAllowQtacToAssessWorkers,
       blnClosed,
       blnDefineOwnPostponementOnStaging,
       blnDisplayForenames,
       blnEnableEJPostponement,
       blnForenamesOnPayslip,
       blnPRPalignedToTaxperiod,
       blnPostponeAssessonStaging,
       blnPostponeNewEmployees,
       blnProRataAgreement,
       blnSERelief,
       blnWholeMonthPostponementOnEJ,
       blnWholeMonthPostponementOnNewEmp,
       dtmDelayAssessmentDate,
       dtmDutyStart,
       dtmThreeYearAnniversary,
       lngEmploymentAllowance,
       lngFKAEPensionSchemeType,
       lngFKTaxDistrict,
       lngFourWeeklyPostponement,
       lngFourWeeklyPostponementEJ,
       lngFourWeeklyPostponementNewEmp,
       lngMonthlyPostponement,
       lngMonthlyPostponementEJ,
       lngMonthlyPostponementNewEmp,
       lngPostponeAllEJs,
       lngPostponeAllNewEmps,
       lngTwoWeeklyPostponement,
       lngTwoWeeklyPostponementEJ,
       lngTwoWeeklyPostponementNewEmp,
       lngWPKCompany,
       lngWeeklyPostponement,
       lngWeeklyPostponementEJ,
       lngWeeklyPostponementNewEmp,
       lngenmPortalRowStatus,
       lngenmPortalStatus,
       strAccountNo,
       strAccountOffice,
       strAccountOfficeRef,
       strAddress1,
       strAddress2,
       strAddress3,
       strAddress4,
       strCoRegNo,
       strCountry,
       strPhoneNumber,
       strPostcode,
       strTaxRef,
       strVATNo,
       lngPKCompany,
       strCompanyName
FROM (SELECT *, blnAllowTalmevikToAssessWorkers AS blnAllowQtacToAssessWorkers
    FROM [dbo].[tblCompany]) AS vwPortalCompany
GO

CREATE PROCEDURE [dbo].[spxSelectPortalCompanyPendingUpload]
AS
SELECT blnAllowQtacToAssessWorkers,
       blnClosed,
       blnDefineOwnPostponementOnStaging,
       blnDisplayForenames,
       blnEnableEJPostponement,
       blnForenamesOnPayslip,
       blnPRPalignedToTaxperiod,
       blnPostponeAssessonStaging,
       blnPostponeNewEmployees,
       blnProRataAgreement,
       blnSERelief,
       blnWholeMonthPostponementOnEJ,
       blnWholeMonthPostponementOnNewEmp,
       dtmDelayAssessmentDate,
       dtmDutyStart,
       dtmThreeYearAnniversary,
       lngEmploymentAllowance,
       lngFKAEPensionSchemeType,
       lngFKTaxDistrict,
       lngFourWeeklyPostponement,
       lngFourWeeklyPostponementEJ,
       lngFourWeeklyPostponementNewEmp,
       lngMonthlyPostponement,
       lngMonthlyPostponementEJ,
       lngMonthlyPostponementNewEmp,
       lngPostponeAllEJs,
       lngPostponeAllNewEmps,
       lngTwoWeeklyPostponement,
       lngTwoWeeklyPostponementEJ,
       lngTwoWeeklyPostponementNewEmp,
       lngWPKCompany,
       lngWeeklyPostponement,
       lngWeeklyPostponementEJ,
       lngWeeklyPostponementNewEmp,
       lngenmPortalRowStatus,
       lngenmPortalStatus,
       strAccountNo,
       strAccountOffice,
       strAccountOfficeRef,
       strAddress1,
       strAddress2,
       strAddress3,
       strAddress4,
       strCoRegNo,
       strCountry,
       strPhoneNumber,
       strPostcode,
       strTaxRef,
       strVATNo,
       lngPKCompany,
       strCompanyName
FROM (SELECT *, blnAllowTalmevikToAssessWorkers AS blnAllowQtacToAssessWorkers
    FROM [dbo].[tblCompany]) AS vwPortalCompany
WHERE lngenmPortalRowStatus <> 0
GO

CREATE PROCEDURE [dbo].[spxSelectPortalCompanyPendingUploadByCompany]
    @lngPKCompany [int]
AS
SELECT blnAllowQtacToAssessWorkers,
       blnClosed,
       blnDefineOwnPostponementOnStaging,
       blnDisplayForenames,
       blnEnableEJPostponement,
       blnForenamesOnPayslip,
       blnPRPalignedToTaxperiod,
       blnPostponeAssessonStaging,
       blnPostponeNewEmployees,
       blnProRataAgreement,
       blnSERelief,
       blnWholeMonthPostponementOnEJ,
       blnWholeMonthPostponementOnNewEmp,
       dtmDelayAssessmentDate,
       dtmDutyStart,
       dtmThreeYearAnniversary,
       lngEmploymentAllowance,
       lngFKAEPensionSchemeType,
       lngFKTaxDistrict,
       lngFourWeeklyPostponement,
       lngFourWeeklyPostponementEJ,
       lngFourWeeklyPostponementNewEmp,
       lngMonthlyPostponement,
       lngMonthlyPostponementEJ,
       lngMonthlyPostponementNewEmp,
       lngPostponeAllEJs,
       lngPostponeAllNewEmps,
       lngTwoWeeklyPostponement,
       lngTwoWeeklyPostponementEJ,
       lngTwoWeeklyPostponementNewEmp,
       lngWPKCompany,
       lngWeeklyPostponement,
       lngWeeklyPostponementEJ,
       lngWeeklyPostponementNewEmp,
       lngenmPortalRowStatus,
       lngenmPortalStatus,
       strAccountNo,
       strAccountOffice,
       strAccountOfficeRef,
       strAddress1,
       strAddress2,
       strAddress3,
       strAddress4,
       strCoRegNo,
       strCountry,
       strPhoneNumber,
       strPostcode,
       strTaxRef,
       strVATNo,
       lngPKCompany,
       strCompanyName,
       strTaxDistrict
FROM (SELECT c.*, c.blnAllowTalmevikToAssessWorkers AS blnAllowQtacToAssessWorkers, ISNULL(t.strTaxDistrict, '') AS strTaxDistrict
    FROM [dbo].[tblCompany] c
    LEFT JOIN [dbo].[tblTaxDistrict] t ON t.lngPKTaxDistrict = c.lngFKTaxDistrict) AS vwPortalCompany
WHERE lngPKCompany = @lngPKCompany AND lngenmPortalRowStatus <> 0
GO

CREATE PROCEDURE [dbo].[spxSelectPortalCompanyPendingUploadBySection]
    @lngFKSection [int]
AS
SELECT blnAllowQtacToAssessWorkers,
       blnClosed,
       blnDefineOwnPostponementOnStaging,
       blnDisplayForenames,
       blnEnableEJPostponement,
       blnForenamesOnPayslip,
       blnPRPalignedToTaxperiod,
       blnPostponeAssessonStaging,
       blnPostponeNewEmployees,
       blnProRataAgreement,
       blnSERelief,
       blnWholeMonthPostponementOnEJ,
       blnWholeMonthPostponementOnNewEmp,
       dtmDelayAssessmentDate,
       dtmDutyStart,
       dtmThreeYearAnniversary,
       lngEmploymentAllowance,
       lngFKAEPensionSchemeType,
       lngFKTaxDistrict,
       lngFourWeeklyPostponement,
       lngFourWeeklyPostponementEJ,
       lngFourWeeklyPostponementNewEmp,
       lngMonthlyPostponement,
       lngMonthlyPostponementEJ,
       lngMonthlyPostponementNewEmp,
       lngPostponeAllEJs,
       lngPostponeAllNewEmps,
       lngTwoWeeklyPostponement,
       lngTwoWeeklyPostponementEJ,
       lngTwoWeeklyPostponementNewEmp,
       lngWPKCompany,
       lngWeeklyPostponement,
       lngWeeklyPostponementEJ,
       lngWeeklyPostponementNewEmp,
       lngenmPortalRowStatus,
       lngenmPortalStatus,
       strAccountNo,
       strAccountOffice,
       strAccountOfficeRef,
       strAddress1,
       strAddress2,
       strAddress3,
       strAddress4,
       strCoRegNo,
       strCountry,
       strPhoneNumber,
       strPostcode,
       strTaxRef,
       strVATNo,
       lngPKCompany,
       strCompanyName
FROM (SELECT *, blnAllowTalmevikToAssessWorkers AS blnAllowQtacToAssessWorkers
    FROM [dbo].[tblCompany]) AS vwPortalCompany
WHERE lngFKSection = @lngFKSection AND lngenmPortalRowStatus <> 0
GO
