Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one Company row (table tblCompany):
''' every column of the table, each named as the column without its type prefix, as clsQTACBL
''' fills them. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsCompany_NET.clsCompany")> Public Class clsCompany
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsCompany"
	
	'Properties
	Private mlngPKCompany As Integer
	Private mdtmNextThreeYearAnniversary As Date
	''' <summary>
	''' Date is a value type, so this field and every other Date field in the class starts at
	''' DateTime.MinValue rather than Nothing. A reader sees that minimum value until a setter runs,
	''' and assigning Nothing later puts the same value back.
	''' </summary>
	Private mdtmReEnrolmentDate As Date
	''' <summary>
	''' Foreign-key Integers such as this one start at 0, which is also a value a setter can store.
	''' The object alone therefore cannot show whether a key was ever assigned or was assigned 0.
	''' </summary>
	Private mlngFKBankAccount As Integer
	''' <summary>
	''' The FKLU keys are plain Integers. The class holds the number and never looks it up, so an id
	''' with no matching lookup row is kept exactly as given.
	''' </summary>
	Private mlngFKLUPayFrequency As Integer
	Private mlngFKLUBACSFileFormat As Integer
	Private mlngFKContact As Integer
	Private mlngFKPayslipReport As Integer
	''' <summary>
	''' String fields start as Nothing. The VB Len function returns 0 for Nothing, but calling an
	''' instance method such as Trim on it throws NullReferenceException.
	''' </summary>
	Private mstrGLCode As String
	''' <summary>
	''' The GL lengths and positions that follow are independent of GLCode and of each other.
	''' Setting GLCode recomputes none of them, and a position past the end of GLCode is kept as
	''' given.
	''' </summary>
	Private mlngGLCodeCompanyLength As Integer
	Private mlngGLCodeDivisionLength As Integer
	Private mlngGLCodeDepartmentLength As Integer
	Private mlngGLCodeLocationLength As Integer
	Private mlngGLCodeEventLength As Integer
	Private mlngGLCodeCompanyPosition As Integer
	Private mlngGLCodeDivisionPosition As Integer
	Private mlngGLCodeDepartmentPosition As Integer
	Private mlngGLCodeLocationPosition As Integer
	Private mlngGLCodeEventPosition As Integer
	''' <summary>
	''' Strings such as this keep their text exactly, including leading or trailing spaces, because
	''' no setter trims or reshapes what it receives.
	''' </summary>
	Private mstrVPCompanyRef As String
	Private mstrCompanyName As String
	''' <summary>
	''' Address1 to Address4 are four separate fields. Nothing joins them, and setting one never
	''' shifts text into another.
	''' </summary>
	Private mstrAddress1 As String
	Private mstrAddress2 As String
	Private mstrAddress3 As String
	Private mstrAddress4 As String
	Private mstrPostcode As String
	Private mstrCountry As String
	Private mstrPhoneNumber As String
	Private mstrTaxRef As String
	''' <summary>
	''' The three AutoPay values are Strings, so digit text keeps any leading zeros that an Integer
	''' field would drop.
	''' </summary>
	Private mstrAutoPayRef As String
	Private mstrAutoPayAcNo As String
	Private mstrAutoPayCustomerNumber As String
	''' <summary>
	''' These three Booleans are separate from the ViewBy Integers declared after them. Changing
	''' either one never changes the other.
	''' </summary>
	Private mblnDepartment As Boolean
	Private mblnDivision As Boolean
	Private mblnLocation As Boolean
	''' <summary>
	''' The ViewBy values are Integers, not flags. A caller with Option Strict Off that assigns the
	''' Boolean True stores -1 here, and False stores 0.
	''' </summary>
	Private mlngViewByDepartment As Integer
	Private mlngViewByDivision As Integer
	Private mlngViewByLocation As Integer
	''' <summary>
	''' NICMethod and CalculationType hold bare Integer codes. The class attaches no meaning to any
	''' particular number.
	''' </summary>
	Private mlngNICMethod As Integer
	Private mlngCalculationType As Integer
	Private mblnSERelief As Boolean
	Private mblnForenamesOnPayslip As Boolean
	Private mblnDisplayForenames As Boolean
	Private mblnShowPayMethod As Boolean
	Private mblnPrintZeroNetPay As Boolean
	''' <summary>
	''' EOYPermit is text rather than a Boolean, so it keeps whatever characters the filler passes.
	''' </summary>
	Private mstrEOYPermit As String
	''' <summary>
	''' A Double starts at 0.0. A fraction such as 0.1 is stored as the nearest binary Double, so
	''' comparing it with = against a computed value can differ in the last bits.
	''' </summary>
	Private mdblRounding As Double
	''' <summary>
	''' StaffNoLength is an Integer with no bound here: 0, the starting value, and negative numbers
	''' are all kept as given.
	''' </summary>
	Private mlngStaffNoLength As Integer
	Private mblnPayPeriodsAccepted As Boolean
	''' <summary>
	''' Closed and Locked are independent flags. Clearing Locked leaves LockedDate and LockedBy as
	''' they were, because no member links them.
	''' </summary>
	Private mblnClosed As Boolean
	Private mblnLocked As Boolean
	Private mblnTaxCodesUplifted As Boolean
	Private mblnPrintSecurityPayslipBoxes As Boolean
	''' <summary>
	''' The three sort flags are separate Booleans, so two or all three can be True at once. This
	''' class sets no order of precedence between them.
	''' </summary>
	Private mblnSortByStaffNumber As Boolean
	Private mblnSortByStaffName As Boolean
	Private mblnSortByCurrentTaxPeriod As Boolean
	Private mblnIncludeLeavers As Boolean
	Private mblnAlwaysExpandDisplayTree As Boolean
	''' <summary>
	''' Despite its name this is an Integer, so a caller can store any whole number, not only 0 or
	''' 1.
	''' </summary>
	Private mlngMigrationToNextTaxYear As Integer
	Private mblnSinglePayslipPerPage As Boolean
	Private mblnShowBACSHeader As Boolean
	Private mlngSchemeType As Integer
	''' <summary>
	''' ECON and ECONSuffix are separate Strings. The class never concatenates them or checks one
	''' against the other.
	''' </summary>
	Private mstrECON As String
	Private mstrECONSuffix As String
	Private mlngECONSchemeType As Integer
	''' <summary>
	''' LockedDate reads DateTime.MinValue until it is set, whatever the Locked flag says.
	''' </summary>
	Private mdtmLockedDate As Date
	Private mstrLockedBy As String
	''' <summary>
	''' CreationDate and ModificationDate are not stamped automatically. They change only when a
	''' caller assigns them.
	''' </summary>
	Private mdtmCreationDate As Date
	Private mdtmModificationDate As Date
	Private mstrBACSDefaultPath As String
	Private mblnShowHolidayPay As Boolean
	Private mblnShowEmployersPension As Boolean
	Private mblnPrintSalutation As Boolean
	Private mblnSuppressTitles As Boolean
	Private mblnShowAddressOnPayrollLabels As Boolean
	Private mblnPayifNoHours As Boolean
	''' <summary>
	''' HolidayGPPer and GrossPayLimit are Doubles starting at 0.0. An Integer assigned to either
	''' widens exactly, so 40 becomes 40.0.
	''' </summary>
	Private mdblHolidayGPPer As Double
	Private mdblGrossPayLimit As Double
	Private mlngTreeViewDisplayOrder As Integer
	Private mblnShowHolidayCredits As Boolean
	''' <summary>
	''' The remitter and beneficiary narratives are independent Strings. Neither one falls back to
	''' the other when it is unset.
	''' </summary>
	Private mstrRemittersNarrative As String
	Private mstrBeneficiaryNarrative As String
	Private mblnPageThrowSections As Boolean
	Private mblnSupressSupercededP11 As Boolean
	Private mblnParallelRun As Boolean
	Private mblnBacsReportIncOpenedEmp As Boolean
	''' <summary>
	''' The unset value of GoLiveDate is DateTime.MinValue, which sorts before any real date. A test
	''' such as GoLiveDate &lt; someDate is therefore True for an object that was never filled.
	''' </summary>
	Private mdtmGoLiveDate As Date
	Private mlngFKTaxDistrict As Integer
	''' <summary>
	''' CompanyGLCode is separate from GLCode above. Setting one leaves the other untouched.
	''' </summary>
	Private mstrCompanyGLCode As String
	Private mblnDisableHolCreditWarning As Boolean
	Private mblnCalcAuditNINetRebate As Boolean
	Private mblnSuppressTitleShading As Boolean
	Private mblnHolCreditsIncStatPayments As Boolean
	Private mstrSenderId As String
	''' <summary>
	''' Credential-like Strings such as this one are stored and returned with no transformation in
	''' this class.
	''' </summary>
	Private mstrAuthenicationValue As String
	Private mstrP14UniqueID As String
	''' <summary>
	''' DefaultPayslipType is an Integer code. No Enum type stands behind it in this class.
	''' </summary>
	Private mlngDefaultPayslipType As Integer
	Private mblnEOYAccepted As Boolean
	Private mstrClientNumber As String
	''' <summary>
	''' CompanyIndex is an Integer separate from PKCompany and WPKCompany. None of the three is
	''' derived from another.
	''' </summary>
	Private mlngCompanyIndex As Integer
	Private mlngAverageHoursPeriod As Integer
	Private mlngFontSize As Integer
	Private mblnShowEeCostIRRem As Boolean
	Private mblnEmployeePayAdvice As Boolean
	Private mlngFKSection As Integer
	Private mstrEmailAddress As String
	Private mstrAccountOfficeRef As String
	Private mstrAccountOffice As String
	''' <summary>
	''' EmailPassword is a different field from EmailLoginPassword further down. The class does not
	''' keep the two in step.
	''' </summary>
	Private mstrEmailPassword As String
	''' <summary>
	''' CessationDate holds DateTime.MinValue until assigned, so code that reads it cannot tell a
	''' missing date from that minimum value.
	''' </summary>
	Private mdtmCessationDate As Date
	Private mblnFBI2Registered As Boolean
	Private mblnCHAPSAdviceIndicator As Boolean
	Private mstrCHAPSPaymentNarrative As String
	''' <summary>
	''' The EOY tracking Strings come in three sets: overall, P35 part and P14 part. Each set has a
	''' correlation id, a status and an error text, and none is cleared when another changes.
	''' </summary>
	Private mstrEOYCorreleationID As String
	Private mstrEOYStatus As String
	Private mstrEOYP35PartCorreleationID As String
	Private mstrEOYP35PartStatus As String
	Private mstrEOYP14PartCorreleationID As String
	Private mstrEOYP14PartStatus As String
	Private mstrEOYError As String
	Private mstrEOYP35PartError As String
	Private mstrEOYP14PartError As String
	Private mblnYTDIRRem As Boolean
	''' <summary>
	''' The five numbered labels are independent Strings. There is no indexed accessor, so code must
	''' name each property directly.
	''' </summary>
	Private mstrUserDefinedLabel1 As String
	Private mstrUserDefinedLabel2 As String
	Private mstrUserDefinedLabel3 As String
	Private mstrUserDefinedLabel4 As String
	Private mstrUserDefinedLabel5 As String
	Private mlngFKCompanyExtension As Integer
	Private mblnWindowedOHPZ1 As Boolean
	Private mstrLogoLocation As String
	''' <summary>
	''' The logo is a Byte array, which is a reference type. This field shares the array the caller
	''' passed rather than holding a copy of it.
	''' </summary>
	Private mimgLogo As Byte()
	''' <summary>
	''' CoRegNo, VATNo and AccountNo are Strings, so spacing and leading zeros survive exactly as
	''' supplied.
	''' </summary>
	Private mstrCoRegNo As String
	Private mstrVATNo As String
	Private mstrAccountNo As String
	Private mblnPrePrintedStationary As Boolean
	Private mblnNonDisclosure As Boolean
	''' <summary>
	''' NextInvoiceNo is only a stored number. Reading it does not advance it, so two reads return
	''' the same value until a setter assigns a new one.
	''' </summary>
	Private mlngNextInvoiceNo As Integer
	Private mstrPaymentTerms As String
	Private mstrInvoiceSchedule As String
	Private mstrInvoiceTemplate As String
	''' <summary>
	''' InvoiceLines and InvoiceDetailStartRow below are independent Integers. Nothing here relates
	''' the count of lines to the starting row.
	''' </summary>
	Private mlngInvoiceLines As Integer
	''' <summary>
	''' Each InvCell field from here to InvCellCustomerAddress is a String. InvCellRate,
	''' InvCellHours and InvCellValue are kept as text and are not parsed as numbers in this class.
	''' </summary>
	Private mstrInvCellEmployeeNo As String
	Private mstrInvCellEmployeeName As String
	Private mstrInvCellPosition As String
	Private mstrInvCellDescription As String
	Private mstrInvCellRate As String
	Private mstrInvCellHours As String
	Private mstrInvCellValue As String
	Private mstrInvCellReference As String
	Private mstrInvCellCoRegNo As String
	Private mstrInvCellVATNo As String
	Private mstrInvCellInvoiceNo As String
	Private mstrInvCellInvoiceDate As String
	Private mstrInvCellPONumber As String
	Private mstrInvCellAccountNo As String
	Private mstrInvCellPaymentTerms As String
	Private mstrInvCellLogo As String
	Private mstrInvCellTotalNet As String
	Private mstrInvCellTotalVAT As String
	Private mstrInvCellInvoiceTotal As String
	Private mlngInvoiceDetailStartRow As Integer
	Private mstrInvCellInvoiceHeading As String
	''' <summary>
	''' InvoiceFolder is a path kept verbatim. The class does not touch the file system with it.
	''' </summary>
	Private mstrInvoiceFolder As String
	Private mstrInvCellCustomerAddress As String
	Private mblnSuppressTreeView As Boolean
	Private mstrSubmissionSerialNo As String
	''' <summary>
	''' An Integer drops leading zeros. A caller with Option Strict Off that assigns the text "007"
	''' stores 7 here, while the String APACSBACSNumber keeps "007".
	''' </summary>
	Private mlngCompanyBacsNo As Integer
	Private mblnShowERNI As Boolean
	Private mblnAllowHolAccRelease As Boolean
	Private mstrTemplateRef As String
	Private mlngMAMUTCompanyDatabaseID As Integer
	''' <summary>
	''' BasicPayAdjustment cannot hold a fraction. A Double of 2.5 passed by a loosely typed caller
	''' arrives as 2, because the conversion rounds halves to the even neighbour.
	''' </summary>
	Private mlngBasicPayAdjustment As Integer
	Private mblnThreePartP45Stat As Boolean
	''' <summary>
	''' BacsPaymentType is a bare Integer code, independent of the BACS flags and strings around it.
	''' </summary>
	Private mlngBacsPaymentType As Integer
	Private mblnExcludeOnHold As Boolean
	Private mblnShowErsNIEarnOnCalcAudit As Boolean
	Private mblnPrintBoxesOnMasterMailer As Boolean
	Private mblnBankOfAmericaFormat As Boolean
	Private mstrCMECReference As String
	Private mblnDEOFormat As Boolean
	Private mblnEncryptemail As Boolean
	Private mblnSuppressAddressOPHZ As Boolean
	Private mstrAPACSBACSNumber As String
	Private mstrAutoReportsFolder As String
	Private mblnEmailPayslipToEmp As Boolean
	''' <summary>
	''' PayFreqMigrated is text rather than a flag, so its content is whatever the filler writes.
	''' </summary>
	Private mstrPayFreqMigrated As String
	Private mblnSalaried As Boolean
	''' <summary>
	''' TargetPK is an Integer separate from PKCompany. Both start at 0 and neither is set from the
	''' other.
	''' </summary>
	Private mlngTargetPK As Integer
	Private mblnRTIEnabled As Boolean
	Private mblnBACSTELIP As Boolean
	''' <summary>
	''' FKRTILog is separate from RTIEnabled and RTIOnboarded. None of the three sets the others.
	''' </summary>
	Private mlngFKRTILog As Integer
	Private mblnRTIOnboarded As Boolean
	Private mblnFinalSubmissionSubmitted As Boolean
	Private mblnIrregularPayment As Boolean
	''' <summary>
	''' NormalHoursWorked is a String, while StdHours below is a Double. The class does not convert
	''' between them.
	''' </summary>
	Private mstrNormalHoursWorked As String
	Private mblnHolidayHours As Boolean
	''' <summary>
	''' HolsAllowance, PayRate and StdHours are Doubles starting at 0.0. They keep fractions that
	''' the Integer fields would round away.
	''' </summary>
	Private mdblHolsAllowance As Double
	Private mlngFKLUPaymentMethod As Integer
	Private mdblPayRate As Double
	Private mdblStdHours As Double
	Private mlngFKLUPensionSchemeType As Integer
	Private mlngFKLUNICode As Integer
	Private mlngFKPensionFund As Integer
	Private mstrFaxNumber As String
	Private mstrWebsite As String
	Private mblnHMRCPaymentQuarterly As Boolean
	''' <summary>
	''' WorkTimes, QuarterlyRptText and QuartRptModified are Strings. QuartRptModified holds text,
	''' not a Date, so any date written in it stays unparsed.
	''' </summary>
	Private mstrWorkTimes As String
	Private mstrQuarterlyRptText As String
	Private mstrQuartRptModified As String
	Private mstrSignature As String
	Private mblnPayDirect As Boolean
	''' <summary>
	''' TotalDue and EOYTotalSSPRecovery are Doubles. Sums of many Double amounts can differ from
	''' the decimal total in the last bits.
	''' </summary>
	Private mdblTotalDue As Double
	Private mdblEOYTotalSSPRecovery As Double
	Private mstrFooter As String
	Private mlngFKContactBureau As Integer
	Private mblnTotalLinesOnUmbrella As Boolean
	''' <summary>
	''' DutyStart and DBPasingEnd are Dates that read DateTime.MinValue until set. No check keeps
	''' DutyStart earlier than DBPasingEnd.
	''' </summary>
	Private mdtmDutyStart As Date
	Private mdtmDBPasingEnd As Date
	''' <summary>
	''' There are four period postponements here: weekly, two-weekly, four-weekly and monthly. The
	''' NewEmp and EJ sets below repeat them, and all twelve Integers are independent.
	''' </summary>
	Private mlngWeeklyPostponement As Integer
	Private mlngTwoWeeklyPostponement As Integer
	Private mlngFourWeeklyPostponement As Integer
	Private mlngMonthlyPostponement As Integer
	''' <summary>
	''' EASNumberOfParts is an Integer and EASUniquePartID is a String. Neither is derived from the
	''' other.
	''' </summary>
	Private mlngEASNumberOfParts As Integer
	Private mstrEASUniquePartID As String
	''' <summary>
	''' EPSInactivityDate and LastDateOfReportedInactivity are separate Dates. Setting one leaves
	''' the other at its own value.
	''' </summary>
	Private mdtmEPSInactivityDate As Date
	''' <summary>
	''' AnnualTaxMonth has no range in this class, so a value of 0 or 13 is kept exactly as given.
	''' </summary>
	Private mlngAnnualTaxMonth As Integer
	Private mlngHMRCPayment As Integer
	Private mblnSplitPAYEScheme As Boolean
	Private mblnOnePageCalcAuditReport As Boolean
	''' <summary>
	''' ForiegnTaxDeduction and the FKAdditionDeductionForiegnTax key below are not linked. Clearing
	''' the flag leaves the key in place.
	''' </summary>
	Private mblnForiegnTaxDeduction As Boolean
	Private mlngFKAdditionDeductionForiegnTax As Integer
	Private mblnAllowTalmevikToAssessWorkers As Boolean
	''' <summary>
	''' FKAEPensionSchemeType is a different key from FKLUPensionSchemeType above. Both start at 0.
	''' </summary>
	Private mlngFKAEPensionSchemeType As Integer
	Private mdtmThreeYearAnniversary As Date
	Private mblnStagingAssesmentRun As Boolean
	''' <summary>
	''' EmploymentAllowance is an Integer while BFEmpAllowance is a Double. A loosely typed caller
	''' that assigns 2000.5 here stores 2000, because the conversion rounds halves to the even
	''' neighbour, and 2001.5 becomes 2002.
	''' </summary>
	Private mlngEmploymentAllowance As Integer
	''' <summary>
	''' COTAXUTR and SAUTR are Strings, so reference digits keep any leading zeros.
	''' </summary>
	Private mstrCOTAXUTR As String
	Private mstrSAUTR As String
	''' <summary>
	''' FKBankAccountHMRC is a second bank key beside FKBankAccount. The two are independent
	''' Integers.
	''' </summary>
	Private mlngFKBankAccountHMRC As Integer
	Private mblnUseBankForHMRCREpayments As Boolean
	Private mblnBankAccountDetailsSentToHMRC As Boolean
	Private mdtmEmpAllowSubmissionDate As Date
	Private mblnMicroEmployerTempRelaxation As Boolean
	''' <summary>
	''' The postponement flags that follow are plain Booleans. Turning one off does not zero the
	''' matching postponement Integers.
	''' </summary>
	Private mblnPostponeAssessonStaging As Boolean
	Private mblnPostponeNewEmployees As Boolean
	Private mblnEnableEJPostponement As Boolean
	Private mblnPRPalignedToTaxperiod As Boolean
	Private mblnProRataAgreement As Boolean
	''' <summary>
	''' DelayAssessmentDate reads DateTime.MinValue until assigned.
	''' </summary>
	Private mdtmDelayAssessmentDate As Date
	Private mlngWeeklyPostponementNewEmp As Integer
	Private mlngTwoWeeklyPostponementNewEmp As Integer
	Private mlngFourWeeklyPostponementNewEmp As Integer
	Private mlngMonthlyPostponementNewEmp As Integer
	''' <summary>
	''' PostponeAllNewEmps and PostponeAllEJs are Integers rather than Booleans. A caller with
	''' Option Strict Off that assigns True stores -1, and False stores 0.
	''' </summary>
	Private mlngPostponeAllNewEmps As Integer
	Private mlngWeeklyPostponementEJ As Integer
	Private mlngTwoWeeklyPostponementEJ As Integer
	Private mlngFourWeeklyPostponementEJ As Integer
	Private mlngMonthlyPostponementEJ As Integer
	Private mlngPostponeAllEJs As Integer
	''' <summary>
	''' DefineOwnPostponementOnStaging and the two WholeMonth flags have no tie to the postponement
	''' counts. Each holds only its own True or False.
	''' </summary>
	Private mblnDefineOwnPostponementOnStaging As Boolean
	Private mblnWholeMonthPostponementOnNewEmp As Boolean
	Private mblnWholeMonthPostponementOnEJ As Boolean
	''' <summary>
	''' EffectiveDateOption is a bare Integer code with no meaning attached in this class.
	''' </summary>
	Private mlngEffectiveDateOption As Integer
	Private mlngEmailDeliveryMethodEnum As Integer
	''' <summary>
	''' The SMTP settings are independent fields: server, port, login name, login password, sender
	''' name, sender address and SSL flag. The class opens no connection with them.
	''' </summary>
	Private mstrEmailSmtpServer As String
	Private mlngEmailSmtpPortNo As Integer
	Private mstrEmailLoginName As String
	Private mstrEmailLoginPassword As String
	Private mstrEmailSenderName As String
	''' <summary>
	''' BFEmpAllowance keeps fractions, unlike the Integer EmploymentAllowance.
	''' </summary>
	Private mdblBFEmpAllowance As Double
	''' <summary>
	''' EASetAndEPSSubmittedPeriod and EABroughtForwardPeriod below are Integers. Neither is derived
	''' from the other.
	''' </summary>
	Private mlngEASetAndEPSSubmittedPeriod As Integer
	Private mblnEmailSmtpSSL As Boolean
	Private mstrEmailSenderAddress As String
	Private mdtmLastDateOfReportedInactivity As Date
	''' <summary>
	''' EmailSubject and EmailMessage are distinct from CompanyEmailSubject and CompanyEmailMessage
	''' further down. Filling one pair leaves the other pair as it was.
	''' </summary>
	Private mstrEmailSubject As String
	Private mstrEmailMessage As String
	''' <summary>
	''' The enm-prefixed members are typed Integer, not as an Enum. Any whole number is accepted,
	''' and no name is attached to it.
	''' </summary>
	Private mlngenmPortalStatus As Integer
	''' <summary>
	''' WPKCompany is a separate key from PKCompany. Setting one leaves the other at its own value.
	''' </summary>
	Private mlngWPKCompany As Integer
	Private mlngenmPortalRowStatus As Integer
	Private mlngEABroughtForwardPeriod As Integer
	''' <summary>
	''' The AE progress flags are independent Booleans, each False until set. None implies another.
	''' </summary>
	Private mblnAEActionPlanCreated As Boolean
	Private mblnAECostAnalysisProduced As Boolean
	Private mblnAEEmployerDataVerified As Boolean
	Private mblnAEDeclarationOfComplianceSubmitted As Boolean
	Private mblnTalmevikToSubmitAEComms As Boolean
	Private mblnTalmevikToProduceAELetters As Boolean
	Private mstrCompanyEmailSubject As String
	Private mstrCompanyEmailMessage As String
	Private mlngenmPensionCalculated As Integer
	Private mblnNestRetrieveCurrentSetupDetails As Boolean
	''' <summary>
	''' enmMonthlyPayslipDateSetting sits beside DayOfMonth, enmWeekInMonth and enmDayOfWeek. All
	''' four are stored whichever one the setting selects.
	''' </summary>
	Private mlngenmMonthlyPayslipDateSetting As Integer
	''' <summary>
	''' DayOfMonth is not bounded to a month, so 31 stays 31. The value 0 is both the starting value
	''' and a value a caller can store.
	''' </summary>
	Private mlngDayOfMonth As Integer
	Private mlngenmWeekInMonth As Integer
	Private mlngenmDayOfWeek As Integer
	''' <summary>
	''' The auto-enrolment notes and letter fields are Strings holding whatever text the filler
	''' supplies.
	''' </summary>
	Private mstrAutoEnrolmentNotes As String
	Private mlngenmPayPeriodPRPType As Integer
	Private mstrAutoEnrolmentLetter As String
	Private mstrAutoEnrolmentInsert As String
	Private mstrNonEnrolmentLetter As String
	Private mstrPostponementLetter As String
	
	''' <summary>
	''' PKCompany returns 0 until assigned. As the row key, a 0 reads the same as an object whose
	''' key was never filled.
	''' </summary>
	Public Property PKCompany() As Integer
		Get
			' Assigning to the property name sets the value the Get returns. Every getter in this
			' class uses this style.
			PKCompany = mlngPKCompany
		End Get
		Set(ByVal Value As Integer)
			' A caller compiled with Option Strict Off may pass a String. The text "12" converts
			' to 12 before the setter runs, while text that is not a number throws
			' InvalidCastException at the call.
			mlngPKCompany = Value
		End Set
	End Property
	
	''' <summary>
	''' This Get never returns Nothing. An unset object yields DateTime.MinValue.
	''' </summary>
	Public Property NextThreeYearAnniversary() As Date
		Get
			NextThreeYearAnniversary = mdtmNextThreeYearAnniversary
		End Get
		Set(ByVal Value As Date)
			' Assigning Nothing stores DateTime.MinValue, because Nothing converts to the default
			' of Date.
			mdtmNextThreeYearAnniversary = Value
		End Set
	End Property
	
	''' <summary>
	''' A String handed to this property by a loosely typed caller is parsed with the current
	''' culture. The same text can therefore give different dates under different regional settings.
	''' </summary>
	Public Property ReEnrolmentDate() As Date
		Get
			ReEnrolmentDate = mdtmReEnrolmentDate
		End Get
		Set(ByVal Value As Date)
			mdtmReEnrolmentDate = Value
		End Set
	End Property
	
	''' <summary>
	''' FKBankAccount reads 0 until set.
	''' </summary>
	Public Property FKBankAccount() As Integer
		Get
			FKBankAccount = mlngFKBankAccount
		End Get
		Set(ByVal Value As Integer)
			' A database NULL passed straight in as DBNull.Value cannot convert to Integer and
			' throws InvalidCastException. The filler has to map NULL to a number before
			' assigning.
			mlngFKBankAccount = Value
		End Set
	End Property
	
	''' <summary>
	''' The pay frequency key is a lookup id stored without translation.
	''' </summary>
	Public Property FKLUPayFrequency() As Integer
		Get
			FKLUPayFrequency = mlngFKLUPayFrequency
		End Get
		Set(ByVal Value As Integer)
			mlngFKLUPayFrequency = Value
		End Set
	End Property
	
	Public Property FKLUBACSFileFormat() As Integer
		Get
			FKLUBACSFileFormat = mlngFKLUBACSFileFormat
		End Get
		Set(ByVal Value As Integer)
			mlngFKLUBACSFileFormat = Value
		End Set
	End Property
	
	Public Property FKContact() As Integer
		Get
			FKContact = mlngFKContact
		End Get
		Set(ByVal Value As Integer)
			mlngFKContact = Value
		End Set
	End Property
	
	''' <summary>
	''' FKPayslipReport is an Integer key like the others, 0 until set.
	''' </summary>
	Public Property FKPayslipReport() As Integer
		Get
			FKPayslipReport = mlngFKPayslipReport
		End Get
		Set(ByVal Value As Integer)
			mlngFKPayslipReport = Value
		End Set
	End Property
	
	''' <summary>
	''' GLCode returns Nothing if it was never set.
	''' </summary>
	Public Property GLCode() As String
		Get
			GLCode = mstrGLCode
		End Get
		Set(ByVal Value As String)
			' Strings are immutable, so the stored value cannot change when the caller's variable
			' later changes, unlike the Byte array behind Logo.
			mstrGLCode = Value
		End Set
	End Property
	
	''' <summary>
	''' Only whole numbers fit. A Double of 3.5 from a loosely typed caller becomes 4 and 2.5
	''' becomes 2, because halves round to even.
	''' </summary>
	Public Property GLCodeCompanyLength() As Integer
		Get
			GLCodeCompanyLength = mlngGLCodeCompanyLength
		End Get
		Set(ByVal Value As Integer)
			mlngGLCodeCompanyLength = Value
		End Set
	End Property
	
	Public Property GLCodeDivisionLength() As Integer
		Get
			GLCodeDivisionLength = mlngGLCodeDivisionLength
		End Get
		Set(ByVal Value As Integer)
			mlngGLCodeDivisionLength = Value
		End Set
	End Property
	
	Public Property GLCodeDepartmentLength() As Integer
		Get
			GLCodeDepartmentLength = mlngGLCodeDepartmentLength
		End Get
		Set(ByVal Value As Integer)
			mlngGLCodeDepartmentLength = Value
		End Set
	End Property
	
	Public Property GLCodeLocationLength() As Integer
		Get
			GLCodeLocationLength = mlngGLCodeLocationLength
		End Get
		Set(ByVal Value As Integer)
			mlngGLCodeLocationLength = Value
		End Set
	End Property
	
	Public Property GLCodeEventLength() As Integer
		Get
			GLCodeEventLength = mlngGLCodeEventLength
		End Get
		Set(ByVal Value As Integer)
			mlngGLCodeEventLength = Value
		End Set
	End Property
	
	''' <summary>
	''' The positions start at 0 like the lengths. A 0 read back may mean the position was never
	''' set.
	''' </summary>
	Public Property GLCodeCompanyPosition() As Integer
		Get
			GLCodeCompanyPosition = mlngGLCodeCompanyPosition
		End Get
		Set(ByVal Value As Integer)
			mlngGLCodeCompanyPosition = Value
		End Set
	End Property
	
	Public Property GLCodeDivisionPosition() As Integer
		Get
			GLCodeDivisionPosition = mlngGLCodeDivisionPosition
		End Get
		Set(ByVal Value As Integer)
			mlngGLCodeDivisionPosition = Value
		End Set
	End Property
	
	Public Property GLCodeDepartmentPosition() As Integer
		Get
			GLCodeDepartmentPosition = mlngGLCodeDepartmentPosition
		End Get
		Set(ByVal Value As Integer)
			mlngGLCodeDepartmentPosition = Value
		End Set
	End Property
	
	Public Property GLCodeLocationPosition() As Integer
		Get
			GLCodeLocationPosition = mlngGLCodeLocationPosition
		End Get
		Set(ByVal Value As Integer)
			mlngGLCodeLocationPosition = Value
		End Set
	End Property
	
	Public Property GLCodeEventPosition() As Integer
		Get
			GLCodeEventPosition = mlngGLCodeEventPosition
		End Get
		Set(ByVal Value As Integer)
			mlngGLCodeEventPosition = Value
		End Set
	End Property
	
	Public Property VPCompanyRef() As String
		Get
			VPCompanyRef = mstrVPCompanyRef
		End Get
		Set(ByVal Value As String)
			mstrVPCompanyRef = Value
		End Set
	End Property
	
	''' <summary>
	''' CompanyName keeps the case and spacing it was given.
	''' </summary>
	Public Property CompanyName() As String
		Get
			CompanyName = mstrCompanyName
		End Get
		Set(ByVal Value As String)
			mstrCompanyName = Value
		End Set
	End Property
	
	Public Property Address1() As String
		Get
			Address1 = mstrAddress1
		End Get
		Set(ByVal Value As String)
			mstrAddress1 = Value
		End Set
	End Property
	
	Public Property Address2() As String
		Get
			Address2 = mstrAddress2
		End Get
		Set(ByVal Value As String)
			mstrAddress2 = Value
		End Set
	End Property
	
	Public Property Address3() As String
		Get
			Address3 = mstrAddress3
		End Get
		Set(ByVal Value As String)
			mstrAddress3 = Value
		End Set
	End Property
	
	Public Property Address4() As String
		Get
			Address4 = mstrAddress4
		End Get
		Set(ByVal Value As String)
			mstrAddress4 = Value
		End Set
	End Property
	
	''' <summary>
	''' Postcode is stored exactly as passed, with or without its inner space.
	''' </summary>
	Public Property Postcode() As String
		Get
			Postcode = mstrPostcode
		End Get
		Set(ByVal Value As String)
			mstrPostcode = Value
		End Set
	End Property
	
	Public Property Country() As String
		Get
			Country = mstrCountry
		End Get
		Set(ByVal Value As String)
			mstrCountry = Value
		End Set
	End Property
	
	''' <summary>
	''' PhoneNumber is a String, so a leading zero, a plus sign and spaces all survive.
	''' </summary>
	Public Property PhoneNumber() As String
		Get
			PhoneNumber = mstrPhoneNumber
		End Get
		Set(ByVal Value As String)
			mstrPhoneNumber = Value
		End Set
	End Property
	
	''' <summary>
	''' TaxRef is plain text and is not parsed.
	''' </summary>
	Public Property TaxRef() As String
		Get
			TaxRef = mstrTaxRef
		End Get
		Set(ByVal Value As String)
			mstrTaxRef = Value
		End Set
	End Property
	
	Public Property AutoPayRef() As String
		Get
			AutoPayRef = mstrAutoPayRef
		End Get
		Set(ByVal Value As String)
			mstrAutoPayRef = Value
		End Set
	End Property
	
	Public Property AutoPayAcNo() As String
		Get
			AutoPayAcNo = mstrAutoPayAcNo
		End Get
		Set(ByVal Value As String)
			mstrAutoPayAcNo = Value
		End Set
	End Property
	
	Public Property AutoPayCustomerNumber() As String
		Get
			AutoPayCustomerNumber = mstrAutoPayCustomerNumber
		End Get
		Set(ByVal Value As String)
			mstrAutoPayCustomerNumber = Value
		End Set
	End Property
	
	''' <summary>
	''' Department reads False until set.
	''' </summary>
	Public Property Department() As Boolean
		Get
			Department = mblnDepartment
		End Get
		Set(ByVal Value As Boolean)
			' A number from a loosely typed caller converts with 0 as False and any other value,
			' such as 5 or -1, as True.
			mblnDepartment = Value
		End Set
	End Property
	
	Public Property Division() As Boolean
		Get
			Division = mblnDivision
		End Get
		Set(ByVal Value As Boolean)
			mblnDivision = Value
		End Set
	End Property
	
	Public Property Location() As Boolean
		Get
			Location = mblnLocation
		End Get
		Set(ByVal Value As Boolean)
			mblnLocation = Value
		End Set
	End Property
	
	''' <summary>
	''' ViewByDepartment is unaffected by the Department flag above. Each holds only what was
	''' assigned to it.
	''' </summary>
	Public Property ViewByDepartment() As Integer
		Get
			ViewByDepartment = mlngViewByDepartment
		End Get
		Set(ByVal Value As Integer)
			mlngViewByDepartment = Value
		End Set
	End Property
	
	Public Property ViewByDivision() As Integer
		Get
			ViewByDivision = mlngViewByDivision
		End Get
		Set(ByVal Value As Integer)
			mlngViewByDivision = Value
		End Set
	End Property
	
	Public Property ViewByLocation() As Integer
		Get
			ViewByLocation = mlngViewByLocation
		End Get
		Set(ByVal Value As Integer)
			mlngViewByLocation = Value
		End Set
	End Property
	
	''' <summary>
	''' NICMethod returns the stored Integer code unchanged.
	''' </summary>
	Public Property NICMethod() As Integer
		Get
			NICMethod = mlngNICMethod
		End Get
		Set(ByVal Value As Integer)
			mlngNICMethod = Value
		End Set
	End Property
	
	Public Property CalculationType() As Integer
		Get
			CalculationType = mlngCalculationType
		End Get
		Set(ByVal Value As Integer)
			mlngCalculationType = Value
		End Set
	End Property
	
	''' <summary>
	''' SERelief reads False until set.
	''' </summary>
	Public Property SERelief() As Boolean
		Get
			SERelief = mblnSERelief
		End Get
		Set(ByVal Value As Boolean)
			mblnSERelief = Value
		End Set
	End Property
	
	Public Property ForenamesOnPayslip() As Boolean
		Get
			ForenamesOnPayslip = mblnForenamesOnPayslip
		End Get
		Set(ByVal Value As Boolean)
			mblnForenamesOnPayslip = Value
		End Set
	End Property
	
	Public Property DisplayForenames() As Boolean
		Get
			DisplayForenames = mblnDisplayForenames
		End Get
		Set(ByVal Value As Boolean)
			mblnDisplayForenames = Value
		End Set
	End Property
	
	Public Property ShowPayMethod() As Boolean
		Get
			ShowPayMethod = mblnShowPayMethod
		End Get
		Set(ByVal Value As Boolean)
			mblnShowPayMethod = Value
		End Set
	End Property
	
	Public Property PrintZeroNetPay() As Boolean
		Get
			PrintZeroNetPay = mblnPrintZeroNetPay
		End Get
		Set(ByVal Value As Boolean)
			mblnPrintZeroNetPay = Value
		End Set
	End Property
	
	Public Property EOYPermit() As String
		Get
			EOYPermit = mstrEOYPermit
		End Get
		Set(ByVal Value As String)
			mstrEOYPermit = Value
		End Set
	End Property
	
	''' <summary>
	''' Rounding returns the stored Double unchanged. No rounding is applied by the property itself.
	''' </summary>
	Public Property Rounding() As Double
		Get
			Rounding = mdblRounding
		End Get
		Set(ByVal Value As Double)
			' An Integer argument widens exactly, so 5 becomes 5.0. A String such as "0.5" from a
			' loosely typed caller is parsed with the current culture.
			mdblRounding = Value
		End Set
	End Property
	
	''' <summary>
	''' StaffNoLength returns the stored number with no link to any staff number text.
	''' </summary>
	Public Property StaffNoLength() As Integer
		Get
			StaffNoLength = mlngStaffNoLength
		End Get
		Set(ByVal Value As Integer)
			mlngStaffNoLength = Value
		End Set
	End Property
	
	Public Property PayPeriodsAccepted() As Boolean
		Get
			PayPeriodsAccepted = mblnPayPeriodsAccepted
		End Get
		Set(ByVal Value As Boolean)
			mblnPayPeriodsAccepted = Value
		End Set
	End Property
	
	Public Property Closed() As Boolean
		Get
			Closed = mblnClosed
		End Get
		Set(ByVal Value As Boolean)
			mblnClosed = Value
		End Set
	End Property
	
	''' <summary>
	''' Locked reads False until set, and reading it does not consult LockedDate or LockedBy.
	''' </summary>
	Public Property Locked() As Boolean
		Get
			Locked = mblnLocked
		End Get
		Set(ByVal Value As Boolean)
			mblnLocked = Value
		End Set
	End Property
	
	Public Property TaxCodesUplifted() As Boolean
		Get
			TaxCodesUplifted = mblnTaxCodesUplifted
		End Get
		Set(ByVal Value As Boolean)
			mblnTaxCodesUplifted = Value
		End Set
	End Property
	
	Public Property PrintSecurityPayslipBoxes() As Boolean
		Get
			PrintSecurityPayslipBoxes = mblnPrintSecurityPayslipBoxes
		End Get
		Set(ByVal Value As Boolean)
			mblnPrintSecurityPayslipBoxes = Value
		End Set
	End Property
	
	''' <summary>
	''' Setting SortByStaffNumber to True leaves SortByStaffName and SortByCurrentTaxPeriod as they
	''' were.
	''' </summary>
	Public Property SortByStaffNumber() As Boolean
		Get
			SortByStaffNumber = mblnSortByStaffNumber
		End Get
		Set(ByVal Value As Boolean)
			mblnSortByStaffNumber = Value
		End Set
	End Property
	
	Public Property SortByStaffName() As Boolean
		Get
			SortByStaffName = mblnSortByStaffName
		End Get
		Set(ByVal Value As Boolean)
			mblnSortByStaffName = Value
		End Set
	End Property
	
	Public Property SortByCurrentTaxPeriod() As Boolean
		Get
			SortByCurrentTaxPeriod = mblnSortByCurrentTaxPeriod
		End Get
		Set(ByVal Value As Boolean)
			mblnSortByCurrentTaxPeriod = Value
		End Set
	End Property
	
	Public Property IncludeLeavers() As Boolean
		Get
			IncludeLeavers = mblnIncludeLeavers
		End Get
		Set(ByVal Value As Boolean)
			mblnIncludeLeavers = Value
		End Set
	End Property
	
	Public Property AlwaysExpandDisplayTree() As Boolean
		Get
			AlwaysExpandDisplayTree = mblnAlwaysExpandDisplayTree
		End Get
		Set(ByVal Value As Boolean)
			mblnAlwaysExpandDisplayTree = Value
		End Set
	End Property
	
	''' <summary>
	''' MigrationToNextTaxYear returns whatever whole number was stored, not a Boolean.
	''' </summary>
	Public Property MigrationToNextTaxYear() As Integer
		Get
			MigrationToNextTaxYear = mlngMigrationToNextTaxYear
		End Get
		Set(ByVal Value As Integer)
			mlngMigrationToNextTaxYear = Value
		End Set
	End Property
	
	Public Property SinglePayslipPerPage() As Boolean
		Get
			SinglePayslipPerPage = mblnSinglePayslipPerPage
		End Get
		Set(ByVal Value As Boolean)
			mblnSinglePayslipPerPage = Value
		End Set
	End Property
	
	Public Property ShowBACSHeader() As Boolean
		Get
			ShowBACSHeader = mblnShowBACSHeader
		End Get
		Set(ByVal Value As Boolean)
			mblnShowBACSHeader = Value
		End Set
	End Property
	
	''' <summary>
	''' SchemeType and ECONSchemeType are separate Integers, and one never overwrites the other.
	''' </summary>
	Public Property SchemeType() As Integer
		Get
			SchemeType = mlngSchemeType
		End Get
		Set(ByVal Value As Integer)
			mlngSchemeType = Value
		End Set
	End Property
	
	Public Property ECON() As String
		Get
			ECON = mstrECON
		End Get
		Set(ByVal Value As String)
			mstrECON = Value
		End Set
	End Property
	
	Public Property ECONSuffix() As String
		Get
			ECONSuffix = mstrECONSuffix
		End Get
		Set(ByVal Value As String)
			mstrECONSuffix = Value
		End Set
	End Property
	
	Public Property ECONSchemeType() As Integer
		Get
			ECONSchemeType = mlngECONSchemeType
		End Get
		Set(ByVal Value As Integer)
			mlngECONSchemeType = Value
		End Set
	End Property
	
	''' <summary>
	''' LockedDate returns DateTime.MinValue while unset.
	''' </summary>
	Public Property LockedDate() As Date
		Get
			LockedDate = mdtmLockedDate
		End Get
		Set(ByVal Value As Date)
			mdtmLockedDate = Value
		End Set
	End Property
	
	Public Property LockedBy() As String
		Get
			LockedBy = mstrLockedBy
		End Get
		Set(ByVal Value As String)
			mstrLockedBy = Value
		End Set
	End Property
	
	''' <summary>
	''' CreationDate changes only through this setter. No member of the class stamps the current
	''' time into it.
	''' </summary>
	Public Property CreationDate() As Date
		Get
			CreationDate = mdtmCreationDate
		End Get
		Set(ByVal Value As Date)
			mdtmCreationDate = Value
		End Set
	End Property
	
	''' <summary>
	''' ModificationDate is likewise never updated when other properties change.
	''' </summary>
	Public Property ModificationDate() As Date
		Get
			ModificationDate = mdtmModificationDate
		End Get
		Set(ByVal Value As Date)
			mdtmModificationDate = Value
		End Set
	End Property
	
	''' <summary>
	''' BACSDefaultPath is text with no file-system check.
	''' </summary>
	Public Property BACSDefaultPath() As String
		Get
			BACSDefaultPath = mstrBACSDefaultPath
		End Get
		Set(ByVal Value As String)
			mstrBACSDefaultPath = Value
		End Set
	End Property
	
	Public Property ShowHolidayPay() As Boolean
		Get
			ShowHolidayPay = mblnShowHolidayPay
		End Get
		Set(ByVal Value As Boolean)
			mblnShowHolidayPay = Value
		End Set
	End Property
	
	Public Property ShowEmployersPension() As Boolean
		Get
			ShowEmployersPension = mblnShowEmployersPension
		End Get
		Set(ByVal Value As Boolean)
			mblnShowEmployersPension = Value
		End Set
	End Property
	
	Public Property PrintSalutation() As Boolean
		Get
			PrintSalutation = mblnPrintSalutation
		End Get
		Set(ByVal Value As Boolean)
			mblnPrintSalutation = Value
		End Set
	End Property
	
	Public Property SuppressTitles() As Boolean
		Get
			SuppressTitles = mblnSuppressTitles
		End Get
		Set(ByVal Value As Boolean)
			mblnSuppressTitles = Value
		End Set
	End Property
	
	Public Property ShowAddressOnPayrollLabels() As Boolean
		Get
			ShowAddressOnPayrollLabels = mblnShowAddressOnPayrollLabels
		End Get
		Set(ByVal Value As Boolean)
			mblnShowAddressOnPayrollLabels = Value
		End Set
	End Property
	
	Public Property PayifNoHours() As Boolean
		Get
			PayifNoHours = mblnPayifNoHours
		End Get
		Set(ByVal Value As Boolean)
			mblnPayifNoHours = Value
		End Set
	End Property
	
	''' <summary>
	''' HolidayGPPer keeps fractions, unlike the Integer properties.
	''' </summary>
	Public Property HolidayGPPer() As Double
		Get
			HolidayGPPer = mdblHolidayGPPer
		End Get
		Set(ByVal Value As Double)
			mdblHolidayGPPer = Value
		End Set
	End Property
	
	Public Property GrossPayLimit() As Double
		Get
			GrossPayLimit = mdblGrossPayLimit
		End Get
		Set(ByVal Value As Double)
			mdblGrossPayLimit = Value
		End Set
	End Property
	
	''' <summary>
	''' TreeViewDisplayOrder is an Integer code, 0 until set.
	''' </summary>
	Public Property TreeViewDisplayOrder() As Integer
		Get
			TreeViewDisplayOrder = mlngTreeViewDisplayOrder
		End Get
		Set(ByVal Value As Integer)
			mlngTreeViewDisplayOrder = Value
		End Set
	End Property
	
	Public Property ShowHolidayCredits() As Boolean
		Get
			ShowHolidayCredits = mblnShowHolidayCredits
		End Get
		Set(ByVal Value As Boolean)
			mblnShowHolidayCredits = Value
		End Set
	End Property
	
	Public Property RemittersNarrative() As String
		Get
			RemittersNarrative = mstrRemittersNarrative
		End Get
		Set(ByVal Value As String)
			mstrRemittersNarrative = Value
		End Set
	End Property
	
	Public Property BeneficiaryNarrative() As String
		Get
			BeneficiaryNarrative = mstrBeneficiaryNarrative
		End Get
		Set(ByVal Value As String)
			mstrBeneficiaryNarrative = Value
		End Set
	End Property
	
	Public Property PageThrowSections() As Boolean
		Get
			PageThrowSections = mblnPageThrowSections
		End Get
		Set(ByVal Value As Boolean)
			mblnPageThrowSections = Value
		End Set
	End Property
	
	Public Property SupressSupercededP11() As Boolean
		Get
			SupressSupercededP11 = mblnSupressSupercededP11
		End Get
		Set(ByVal Value As Boolean)
			mblnSupressSupercededP11 = Value
		End Set
	End Property
	
	Public Property ParallelRun() As Boolean
		Get
			ParallelRun = mblnParallelRun
		End Get
		Set(ByVal Value As Boolean)
			mblnParallelRun = Value
		End Set
	End Property
	
	Public Property BacsReportIncOpenedEmp() As Boolean
		Get
			BacsReportIncOpenedEmp = mblnBacsReportIncOpenedEmp
		End Get
		Set(ByVal Value As Boolean)
			mblnBacsReportIncOpenedEmp = Value
		End Set
	End Property
	
	''' <summary>
	''' GoLiveDate returns DateTime.MinValue while unset, which is earlier than any real date.
	''' </summary>
	Public Property GoLiveDate() As Date
		Get
			GoLiveDate = mdtmGoLiveDate
		End Get
		Set(ByVal Value As Date)
			mdtmGoLiveDate = Value
		End Set
	End Property
	
	Public Property FKTaxDistrict() As Integer
		Get
			FKTaxDistrict = mlngFKTaxDistrict
		End Get
		Set(ByVal Value As Integer)
			mlngFKTaxDistrict = Value
		End Set
	End Property
	
	Public Property CompanyGLCode() As String
		Get
			CompanyGLCode = mstrCompanyGLCode
		End Get
		Set(ByVal Value As String)
			mstrCompanyGLCode = Value
		End Set
	End Property
	
	Public Property DisableHolCreditWarning() As Boolean
		Get
			DisableHolCreditWarning = mblnDisableHolCreditWarning
		End Get
		Set(ByVal Value As Boolean)
			mblnDisableHolCreditWarning = Value
		End Set
	End Property
	
	Public Property CalcAuditNINetRebate() As Boolean
		Get
			CalcAuditNINetRebate = mblnCalcAuditNINetRebate
		End Get
		Set(ByVal Value As Boolean)
			mblnCalcAuditNINetRebate = Value
		End Set
	End Property
	
	Public Property SuppressTitleShading() As Boolean
		Get
			SuppressTitleShading = mblnSuppressTitleShading
		End Get
		Set(ByVal Value As Boolean)
			mblnSuppressTitleShading = Value
		End Set
	End Property
	
	Public Property HolCreditsIncStatPayments() As Boolean
		Get
			HolCreditsIncStatPayments = mblnHolCreditsIncStatPayments
		End Get
		Set(ByVal Value As Boolean)
			mblnHolCreditsIncStatPayments = Value
		End Set
	End Property
	
	''' <summary>
	''' SenderId is stored as plain text.
	''' </summary>
	Public Property SenderId() As String
		Get
			SenderId = mstrSenderId
		End Get
		Set(ByVal Value As String)
			mstrSenderId = Value
		End Set
	End Property
	
	''' <summary>
	''' The property name keeps its spelling. Callers must use AuthenicationValue exactly.
	''' </summary>
	Public Property AuthenicationValue() As String
		Get
			AuthenicationValue = mstrAuthenicationValue
		End Get
		Set(ByVal Value As String)
			mstrAuthenicationValue = Value
		End Set
	End Property
	
	Public Property P14UniqueID() As String
		Get
			P14UniqueID = mstrP14UniqueID
		End Get
		Set(ByVal Value As String)
			mstrP14UniqueID = Value
		End Set
	End Property
	
	Public Property DefaultPayslipType() As Integer
		Get
			DefaultPayslipType = mlngDefaultPayslipType
		End Get
		Set(ByVal Value As Integer)
			mlngDefaultPayslipType = Value
		End Set
	End Property
	
	Public Property EOYAccepted() As Boolean
		Get
			EOYAccepted = mblnEOYAccepted
		End Get
		Set(ByVal Value As Boolean)
			mblnEOYAccepted = Value
		End Set
	End Property
	
	Public Property ClientNumber() As String
		Get
			ClientNumber = mstrClientNumber
		End Get
		Set(ByVal Value As String)
			mstrClientNumber = Value
		End Set
	End Property
	
	''' <summary>
	''' CompanyIndex is independent of both company keys.
	''' </summary>
	Public Property CompanyIndex() As Integer
		Get
			CompanyIndex = mlngCompanyIndex
		End Get
		Set(ByVal Value As Integer)
			mlngCompanyIndex = Value
		End Set
	End Property
	
	Public Property AverageHoursPeriod() As Integer
		Get
			AverageHoursPeriod = mlngAverageHoursPeriod
		End Get
		Set(ByVal Value As Integer)
			mlngAverageHoursPeriod = Value
		End Set
	End Property
	
	''' <summary>
	''' FontSize returns 0 until set. A reader that applies it directly would get a zero size.
	''' </summary>
	Public Property FontSize() As Integer
		Get
			FontSize = mlngFontSize
		End Get
		Set(ByVal Value As Integer)
			mlngFontSize = Value
		End Set
	End Property
	
	Public Property ShowEeCostIRRem() As Boolean
		Get
			ShowEeCostIRRem = mblnShowEeCostIRRem
		End Get
		Set(ByVal Value As Boolean)
			mblnShowEeCostIRRem = Value
		End Set
	End Property
	
	Public Property EmployeePayAdvice() As Boolean
		Get
			EmployeePayAdvice = mblnEmployeePayAdvice
		End Get
		Set(ByVal Value As Boolean)
			mblnEmployeePayAdvice = Value
		End Set
	End Property
	
	Public Property FKSection() As Integer
		Get
			FKSection = mlngFKSection
		End Get
		Set(ByVal Value As Integer)
			mlngFKSection = Value
		End Set
	End Property
	
	''' <summary>
	''' EmailAddress is separate from EmailSenderAddress further down.
	''' </summary>
	Public Property EmailAddress() As String
		Get
			EmailAddress = mstrEmailAddress
		End Get
		Set(ByVal Value As String)
			mstrEmailAddress = Value
		End Set
	End Property
	
	Public Property AccountOfficeRef() As String
		Get
			AccountOfficeRef = mstrAccountOfficeRef
		End Get
		Set(ByVal Value As String)
			mstrAccountOfficeRef = Value
		End Set
	End Property
	
	Public Property AccountOffice() As String
		Get
			AccountOffice = mstrAccountOffice
		End Get
		Set(ByVal Value As String)
			mstrAccountOffice = Value
		End Set
	End Property
	
	Public Property EmailPassword() As String
		Get
			EmailPassword = mstrEmailPassword
		End Get
		Set(ByVal Value As String)
			mstrEmailPassword = Value
		End Set
	End Property
	
	''' <summary>
	''' CessationDate is a Date, so it can never read back as Nothing.
	''' </summary>
	Public Property CessationDate() As Date
		Get
			CessationDate = mdtmCessationDate
		End Get
		Set(ByVal Value As Date)
			mdtmCessationDate = Value
		End Set
	End Property
	
	Public Property FBI2Registered() As Boolean
		Get
			FBI2Registered = mblnFBI2Registered
		End Get
		Set(ByVal Value As Boolean)
			mblnFBI2Registered = Value
		End Set
	End Property
	
	Public Property CHAPSAdviceIndicator() As Boolean
		Get
			CHAPSAdviceIndicator = mblnCHAPSAdviceIndicator
		End Get
		Set(ByVal Value As Boolean)
			mblnCHAPSAdviceIndicator = Value
		End Set
	End Property
	
	Public Property CHAPSPaymentNarrative() As String
		Get
			CHAPSPaymentNarrative = mstrCHAPSPaymentNarrative
		End Get
		Set(ByVal Value As String)
			mstrCHAPSPaymentNarrative = Value
		End Set
	End Property
	
	''' <summary>
	''' The correlation id is stored as text, whatever format it arrives in.
	''' </summary>
	Public Property EOYCorreleationID() As String
		Get
			EOYCorreleationID = mstrEOYCorreleationID
		End Get
		Set(ByVal Value As String)
			mstrEOYCorreleationID = Value
		End Set
	End Property
	
	Public Property EOYStatus() As String
		Get
			EOYStatus = mstrEOYStatus
		End Get
		Set(ByVal Value As String)
			mstrEOYStatus = Value
		End Set
	End Property
	
	Public Property EOYP35PartCorreleationID() As String
		Get
			EOYP35PartCorreleationID = mstrEOYP35PartCorreleationID
		End Get
		Set(ByVal Value As String)
			mstrEOYP35PartCorreleationID = Value
		End Set
	End Property
	
	Public Property EOYP35PartStatus() As String
		Get
			EOYP35PartStatus = mstrEOYP35PartStatus
		End Get
		Set(ByVal Value As String)
			mstrEOYP35PartStatus = Value
		End Set
	End Property
	
	Public Property EOYP14PartCorreleationID() As String
		Get
			EOYP14PartCorreleationID = mstrEOYP14PartCorreleationID
		End Get
		Set(ByVal Value As String)
			mstrEOYP14PartCorreleationID = Value
		End Set
	End Property
	
	Public Property EOYP14PartStatus() As String
		Get
			EOYP14PartStatus = mstrEOYP14PartStatus
		End Get
		Set(ByVal Value As String)
			mstrEOYP14PartStatus = Value
		End Set
	End Property
	
	''' <summary>
	''' EOYError is separate from the P35 and P14 part errors. Clearing it leaves them in place.
	''' </summary>
	Public Property EOYError() As String
		Get
			EOYError = mstrEOYError
		End Get
		Set(ByVal Value As String)
			mstrEOYError = Value
		End Set
	End Property
	
	Public Property EOYP35PartError() As String
		Get
			EOYP35PartError = mstrEOYP35PartError
		End Get
		Set(ByVal Value As String)
			mstrEOYP35PartError = Value
		End Set
	End Property
	
	Public Property EOYP14PartError() As String
		Get
			EOYP14PartError = mstrEOYP14PartError
		End Get
		Set(ByVal Value As String)
			mstrEOYP14PartError = Value
		End Set
	End Property
	
	Public Property YTDIRRem() As Boolean
		Get
			YTDIRRem = mblnYTDIRRem
		End Get
		Set(ByVal Value As Boolean)
			mblnYTDIRRem = Value
		End Set
	End Property
	
	''' <summary>
	''' The numbered labels have no indexed accessor, so each is read through its own property.
	''' </summary>
	Public Property UserDefinedLabel1() As String
		Get
			UserDefinedLabel1 = mstrUserDefinedLabel1
		End Get
		Set(ByVal Value As String)
			mstrUserDefinedLabel1 = Value
		End Set
	End Property
	
	Public Property UserDefinedLabel2() As String
		Get
			UserDefinedLabel2 = mstrUserDefinedLabel2
		End Get
		Set(ByVal Value As String)
			mstrUserDefinedLabel2 = Value
		End Set
	End Property
	
	Public Property UserDefinedLabel3() As String
		Get
			UserDefinedLabel3 = mstrUserDefinedLabel3
		End Get
		Set(ByVal Value As String)
			mstrUserDefinedLabel3 = Value
		End Set
	End Property
	
	Public Property UserDefinedLabel4() As String
		Get
			UserDefinedLabel4 = mstrUserDefinedLabel4
		End Get
		Set(ByVal Value As String)
			mstrUserDefinedLabel4 = Value
		End Set
	End Property
	
	Public Property UserDefinedLabel5() As String
		Get
			UserDefinedLabel5 = mstrUserDefinedLabel5
		End Get
		Set(ByVal Value As String)
			mstrUserDefinedLabel5 = Value
		End Set
	End Property
	
	Public Property FKCompanyExtension() As Integer
		Get
			FKCompanyExtension = mlngFKCompanyExtension
		End Get
		Set(ByVal Value As Integer)
			mlngFKCompanyExtension = Value
		End Set
	End Property
	
	Public Property WindowedOHPZ1() As Boolean
		Get
			WindowedOHPZ1 = mblnWindowedOHPZ1
		End Get
		Set(ByVal Value As Boolean)
			mblnWindowedOHPZ1 = Value
		End Set
	End Property
	
	''' <summary>
	''' LogoLocation and Logo are independent. Setting a location does not load any bytes into Logo.
	''' </summary>
	Public Property LogoLocation() As String
		Get
			LogoLocation = mstrLogoLocation
		End Get
		Set(ByVal Value As String)
			mstrLogoLocation = Value
		End Set
	End Property
	
	''' <summary>
	''' The Get hands back the stored array itself, so writing into the returned bytes changes this
	''' object's logo as well.
	''' </summary>
	Public Property Logo() As Byte()
		Get
			Logo = mimgLogo
		End Get
		Set(ByVal Value As Byte())
			' The setter keeps the caller's array reference. Nothing is accepted, after which Gets
			' return Nothing, and later changes the caller makes to its array show through here.
			mimgLogo = Value
		End Set
	End Property
	
	Public Property CoRegNo() As String
		Get
			CoRegNo = mstrCoRegNo
		End Get
		Set(ByVal Value As String)
			mstrCoRegNo = Value
		End Set
	End Property
	
	Public Property VATNo() As String
		Get
			VATNo = mstrVATNo
		End Get
		Set(ByVal Value As String)
			mstrVATNo = Value
		End Set
	End Property
	
	Public Property AccountNo() As String
		Get
			AccountNo = mstrAccountNo
		End Get
		Set(ByVal Value As String)
			mstrAccountNo = Value
		End Set
	End Property
	
	Public Property PrePrintedStationary() As Boolean
		Get
			PrePrintedStationary = mblnPrePrintedStationary
		End Get
		Set(ByVal Value As Boolean)
			mblnPrePrintedStationary = Value
		End Set
	End Property
	
	Public Property NonDisclosure() As Boolean
		Get
			NonDisclosure = mblnNonDisclosure
		End Get
		Set(ByVal Value As Boolean)
			mblnNonDisclosure = Value
		End Set
	End Property
	
	''' <summary>
	''' The Integer ceiling is 2,147,483,647. A caller that adds 1 to that value overflows under
	''' VB's default overflow checking.
	''' </summary>
	Public Property NextInvoiceNo() As Integer
		Get
			NextInvoiceNo = mlngNextInvoiceNo
		End Get
		Set(ByVal Value As Integer)
			mlngNextInvoiceNo = Value
		End Set
	End Property
	
	Public Property PaymentTerms() As String
		Get
			PaymentTerms = mstrPaymentTerms
		End Get
		Set(ByVal Value As String)
			mstrPaymentTerms = Value
		End Set
	End Property
	
	Public Property InvoiceSchedule() As String
		Get
			InvoiceSchedule = mstrInvoiceSchedule
		End Get
		Set(ByVal Value As String)
			mstrInvoiceSchedule = Value
		End Set
	End Property
	
	Public Property InvoiceTemplate() As String
		Get
			InvoiceTemplate = mstrInvoiceTemplate
		End Get
		Set(ByVal Value As String)
			mstrInvoiceTemplate = Value
		End Set
	End Property
	
	''' <summary>
	''' InvoiceLines is an Integer, 0 until set.
	''' </summary>
	Public Property InvoiceLines() As Integer
		Get
			InvoiceLines = mlngInvoiceLines
		End Get
		Set(ByVal Value As Integer)
			mlngInvoiceLines = Value
		End Set
	End Property
	
	Public Property InvCellEmployeeNo() As String
		Get
			InvCellEmployeeNo = mstrInvCellEmployeeNo
		End Get
		Set(ByVal Value As String)
			mstrInvCellEmployeeNo = Value
		End Set
	End Property
	
	Public Property InvCellEmployeeName() As String
		Get
			InvCellEmployeeName = mstrInvCellEmployeeName
		End Get
		Set(ByVal Value As String)
			mstrInvCellEmployeeName = Value
		End Set
	End Property
	
	Public Property InvCellPosition() As String
		Get
			InvCellPosition = mstrInvCellPosition
		End Get
		Set(ByVal Value As String)
			mstrInvCellPosition = Value
		End Set
	End Property
	
	Public Property InvCellDescription() As String
		Get
			InvCellDescription = mstrInvCellDescription
		End Get
		Set(ByVal Value As String)
			mstrInvCellDescription = Value
		End Set
	End Property
	
	''' <summary>
	''' InvCellRate is text, so a value such as "12.50" is kept as those characters and not as a
	''' number.
	''' </summary>
	Public Property InvCellRate() As String
		Get
			InvCellRate = mstrInvCellRate
		End Get
		Set(ByVal Value As String)
			mstrInvCellRate = Value
		End Set
	End Property
	
	Public Property InvCellHours() As String
		Get
			InvCellHours = mstrInvCellHours
		End Get
		Set(ByVal Value As String)
			mstrInvCellHours = Value
		End Set
	End Property
	
	Public Property InvCellValue() As String
		Get
			InvCellValue = mstrInvCellValue
		End Get
		Set(ByVal Value As String)
			mstrInvCellValue = Value
		End Set
	End Property
	
	Public Property InvCellReference() As String
		Get
			InvCellReference = mstrInvCellReference
		End Get
		Set(ByVal Value As String)
			mstrInvCellReference = Value
		End Set
	End Property
	
	Public Property InvCellCoRegNo() As String
		Get
			InvCellCoRegNo = mstrInvCellCoRegNo
		End Get
		Set(ByVal Value As String)
			mstrInvCellCoRegNo = Value
		End Set
	End Property
	
	Public Property InvCellVATNo() As String
		Get
			InvCellVATNo = mstrInvCellVATNo
		End Get
		Set(ByVal Value As String)
			mstrInvCellVATNo = Value
		End Set
	End Property
	
	Public Property InvCellInvoiceNo() As String
		Get
			InvCellInvoiceNo = mstrInvCellInvoiceNo
		End Get
		Set(ByVal Value As String)
			mstrInvCellInvoiceNo = Value
		End Set
	End Property
	
	Public Property InvCellInvoiceDate() As String
		Get
			InvCellInvoiceDate = mstrInvCellInvoiceDate
		End Get
		Set(ByVal Value As String)
			mstrInvCellInvoiceDate = Value
		End Set
	End Property
	
	Public Property InvCellPONumber() As String
		Get
			InvCellPONumber = mstrInvCellPONumber
		End Get
		Set(ByVal Value As String)
			mstrInvCellPONumber = Value
		End Set
	End Property
	
	Public Property InvCellAccountNo() As String
		Get
			InvCellAccountNo = mstrInvCellAccountNo
		End Get
		Set(ByVal Value As String)
			mstrInvCellAccountNo = Value
		End Set
	End Property
	
	Public Property InvCellPaymentTerms() As String
		Get
			InvCellPaymentTerms = mstrInvCellPaymentTerms
		End Get
		Set(ByVal Value As String)
			mstrInvCellPaymentTerms = Value
		End Set
	End Property
	
	Public Property InvCellLogo() As String
		Get
			InvCellLogo = mstrInvCellLogo
		End Get
		Set(ByVal Value As String)
			mstrInvCellLogo = Value
		End Set
	End Property
	
	Public Property InvCellTotalNet() As String
		Get
			InvCellTotalNet = mstrInvCellTotalNet
		End Get
		Set(ByVal Value As String)
			mstrInvCellTotalNet = Value
		End Set
	End Property
	
	Public Property InvCellTotalVAT() As String
		Get
			InvCellTotalVAT = mstrInvCellTotalVAT
		End Get
		Set(ByVal Value As String)
			mstrInvCellTotalVAT = Value
		End Set
	End Property
	
	Public Property InvCellInvoiceTotal() As String
		Get
			InvCellInvoiceTotal = mstrInvCellInvoiceTotal
		End Get
		Set(ByVal Value As String)
			mstrInvCellInvoiceTotal = Value
		End Set
	End Property
	
	''' <summary>
	''' InvoiceDetailStartRow starts at 0 like the other Integers.
	''' </summary>
	Public Property InvoiceDetailStartRow() As Integer
		Get
			InvoiceDetailStartRow = mlngInvoiceDetailStartRow
		End Get
		Set(ByVal Value As Integer)
			mlngInvoiceDetailStartRow = Value
		End Set
	End Property
	
	Public Property InvCellInvoiceHeading() As String
		Get
			InvCellInvoiceHeading = mstrInvCellInvoiceHeading
		End Get
		Set(ByVal Value As String)
			mstrInvCellInvoiceHeading = Value
		End Set
	End Property
	
	Public Property InvoiceFolder() As String
		Get
			InvoiceFolder = mstrInvoiceFolder
		End Get
		Set(ByVal Value As String)
			mstrInvoiceFolder = Value
		End Set
	End Property
	
	Public Property InvCellCustomerAddress() As String
		Get
			InvCellCustomerAddress = mstrInvCellCustomerAddress
		End Get
		Set(ByVal Value As String)
			mstrInvCellCustomerAddress = Value
		End Set
	End Property
	
	Public Property SuppressTreeView() As Boolean
		Get
			SuppressTreeView = mblnSuppressTreeView
		End Get
		Set(ByVal Value As Boolean)
			mblnSuppressTreeView = Value
		End Set
	End Property
	
	Public Property SubmissionSerialNo() As String
		Get
			SubmissionSerialNo = mstrSubmissionSerialNo
		End Get
		Set(ByVal Value As String)
			mstrSubmissionSerialNo = Value
		End Set
	End Property
	
	''' <summary>
	''' A caller with Option Strict Off that passes "007" gets 7 back from this Get.
	''' </summary>
	Public Property CompanyBacsNo() As Integer
		Get
			CompanyBacsNo = mlngCompanyBacsNo
		End Get
		Set(ByVal Value As Integer)
			mlngCompanyBacsNo = Value
		End Set
	End Property
	
	Public Property ShowERNI() As Boolean
		Get
			ShowERNI = mblnShowERNI
		End Get
		Set(ByVal Value As Boolean)
			mblnShowERNI = Value
		End Set
	End Property
	
	Public Property AllowHolAccRelease() As Boolean
		Get
			AllowHolAccRelease = mblnAllowHolAccRelease
		End Get
		Set(ByVal Value As Boolean)
			mblnAllowHolAccRelease = Value
		End Set
	End Property
	
	Public Property TemplateRef() As String
		Get
			TemplateRef = mstrTemplateRef
		End Get
		Set(ByVal Value As String)
			mstrTemplateRef = Value
		End Set
	End Property
	
	Public Property MAMUTCompanyDatabaseID() As Integer
		Get
			MAMUTCompanyDatabaseID = mlngMAMUTCompanyDatabaseID
		End Get
		Set(ByVal Value As Integer)
			mlngMAMUTCompanyDatabaseID = Value
		End Set
	End Property
	
	Public Property BasicPayAdjustment() As Integer
		Get
			BasicPayAdjustment = mlngBasicPayAdjustment
		End Get
		Set(ByVal Value As Integer)
			mlngBasicPayAdjustment = Value
		End Set
	End Property
	
	Public Property ThreePartP45Stat() As Boolean
		Get
			ThreePartP45Stat = mblnThreePartP45Stat
		End Get
		Set(ByVal Value As Boolean)
			mblnThreePartP45Stat = Value
		End Set
	End Property
	
	Public Property BacsPaymentType() As Integer
		Get
			BacsPaymentType = mlngBacsPaymentType
		End Get
		Set(ByVal Value As Integer)
			mlngBacsPaymentType = Value
		End Set
	End Property
	
	Public Property ExcludeOnHold() As Boolean
		Get
			ExcludeOnHold = mblnExcludeOnHold
		End Get
		Set(ByVal Value As Boolean)
			mblnExcludeOnHold = Value
		End Set
	End Property
	
	Public Property ShowErsNIEarnOnCalcAudit() As Boolean
		Get
			ShowErsNIEarnOnCalcAudit = mblnShowErsNIEarnOnCalcAudit
		End Get
		Set(ByVal Value As Boolean)
			mblnShowErsNIEarnOnCalcAudit = Value
		End Set
	End Property
	
	Public Property PrintBoxesOnMasterMailer() As Boolean
		Get
			PrintBoxesOnMasterMailer = mblnPrintBoxesOnMasterMailer
		End Get
		Set(ByVal Value As Boolean)
			mblnPrintBoxesOnMasterMailer = Value
		End Set
	End Property
	
	Public Property BankOfAmericaFormat() As Boolean
		Get
			BankOfAmericaFormat = mblnBankOfAmericaFormat
		End Get
		Set(ByVal Value As Boolean)
			mblnBankOfAmericaFormat = Value
		End Set
	End Property
	
	Public Property CMECReference() As String
		Get
			CMECReference = mstrCMECReference
		End Get
		Set(ByVal Value As String)
			mstrCMECReference = Value
		End Set
	End Property
	
	Public Property DEOFormat() As Boolean
		Get
			DEOFormat = mblnDEOFormat
		End Get
		Set(ByVal Value As Boolean)
			mblnDEOFormat = Value
		End Set
	End Property
	
	Public Property Encryptemail() As Boolean
		Get
			Encryptemail = mblnEncryptemail
		End Get
		Set(ByVal Value As Boolean)
			mblnEncryptemail = Value
		End Set
	End Property
	
	Public Property SuppressAddressOPHZ() As Boolean
		Get
			SuppressAddressOPHZ = mblnSuppressAddressOPHZ
		End Get
		Set(ByVal Value As Boolean)
			mblnSuppressAddressOPHZ = Value
		End Set
	End Property
	
	''' <summary>
	''' APACSBACSNumber keeps leading zeros because it is a String.
	''' </summary>
	Public Property APACSBACSNumber() As String
		Get
			APACSBACSNumber = mstrAPACSBACSNumber
		End Get
		Set(ByVal Value As String)
			mstrAPACSBACSNumber = Value
		End Set
	End Property
	
	Public Property AutoReportsFolder() As String
		Get
			AutoReportsFolder = mstrAutoReportsFolder
		End Get
		Set(ByVal Value As String)
			mstrAutoReportsFolder = Value
		End Set
	End Property
	
	Public Property EmailPayslipToEmp() As Boolean
		Get
			EmailPayslipToEmp = mblnEmailPayslipToEmp
		End Get
		Set(ByVal Value As Boolean)
			mblnEmailPayslipToEmp = Value
		End Set
	End Property
	
	Public Property PayFreqMigrated() As String
		Get
			PayFreqMigrated = mstrPayFreqMigrated
		End Get
		Set(ByVal Value As String)
			mstrPayFreqMigrated = Value
		End Set
	End Property
	
	Public Property Salaried() As Boolean
		Get
			Salaried = mblnSalaried
		End Get
		Set(ByVal Value As Boolean)
			mblnSalaried = Value
		End Set
	End Property
	
	''' <summary>
	''' TargetPK is independent of PKCompany and WPKCompany.
	''' </summary>
	Public Property TargetPK() As Integer
		Get
			TargetPK = mlngTargetPK
		End Get
		Set(ByVal Value As Integer)
			mlngTargetPK = Value
		End Set
	End Property
	
	Public Property RTIEnabled() As Boolean
		Get
			RTIEnabled = mblnRTIEnabled
		End Get
		Set(ByVal Value As Boolean)
			mblnRTIEnabled = Value
		End Set
	End Property
	
	Public Property BACSTELIP() As Boolean
		Get
			BACSTELIP = mblnBACSTELIP
		End Get
		Set(ByVal Value As Boolean)
			mblnBACSTELIP = Value
		End Set
	End Property
	
	Public Property FKRTILog() As Integer
		Get
			FKRTILog = mlngFKRTILog
		End Get
		Set(ByVal Value As Integer)
			mlngFKRTILog = Value
		End Set
	End Property
	
	Public Property RTIOnboarded() As Boolean
		Get
			RTIOnboarded = mblnRTIOnboarded
		End Get
		Set(ByVal Value As Boolean)
			mblnRTIOnboarded = Value
		End Set
	End Property
	
	Public Property FinalSubmissionSubmitted() As Boolean
		Get
			FinalSubmissionSubmitted = mblnFinalSubmissionSubmitted
		End Get
		Set(ByVal Value As Boolean)
			mblnFinalSubmissionSubmitted = Value
		End Set
	End Property
	
	Public Property IrregularPayment() As Boolean
		Get
			IrregularPayment = mblnIrregularPayment
		End Get
		Set(ByVal Value As Boolean)
			mblnIrregularPayment = Value
		End Set
	End Property
	
	''' <summary>
	''' NormalHoursWorked is text, so "37.5" stays a string here.
	''' </summary>
	Public Property NormalHoursWorked() As String
		Get
			NormalHoursWorked = mstrNormalHoursWorked
		End Get
		Set(ByVal Value As String)
			mstrNormalHoursWorked = Value
		End Set
	End Property
	
	Public Property HolidayHours() As Boolean
		Get
			HolidayHours = mblnHolidayHours
		End Get
		Set(ByVal Value As Boolean)
			mblnHolidayHours = Value
		End Set
	End Property
	
	Public Property HolsAllowance() As Double
		Get
			HolsAllowance = mdblHolsAllowance
		End Get
		Set(ByVal Value As Double)
			mdblHolsAllowance = Value
		End Set
	End Property
	
	Public Property FKLUPaymentMethod() As Integer
		Get
			FKLUPaymentMethod = mlngFKLUPaymentMethod
		End Get
		Set(ByVal Value As Integer)
			mlngFKLUPaymentMethod = Value
		End Set
	End Property
	
	''' <summary>
	''' PayRate keeps fractions of a unit. An Integer argument widens exactly.
	''' </summary>
	Public Property PayRate() As Double
		Get
			PayRate = mdblPayRate
		End Get
		Set(ByVal Value As Double)
			mdblPayRate = Value
		End Set
	End Property
	
	Public Property StdHours() As Double
		Get
			StdHours = mdblStdHours
		End Get
		Set(ByVal Value As Double)
			mdblStdHours = Value
		End Set
	End Property
	
	Public Property FKLUPensionSchemeType() As Integer
		Get
			FKLUPensionSchemeType = mlngFKLUPensionSchemeType
		End Get
		Set(ByVal Value As Integer)
			mlngFKLUPensionSchemeType = Value
		End Set
	End Property
	
	Public Property FKLUNICode() As Integer
		Get
			FKLUNICode = mlngFKLUNICode
		End Get
		Set(ByVal Value As Integer)
			mlngFKLUNICode = Value
		End Set
	End Property
	
	Public Property FKPensionFund() As Integer
		Get
			FKPensionFund = mlngFKPensionFund
		End Get
		Set(ByVal Value As Integer)
			mlngFKPensionFund = Value
		End Set
	End Property
	
	Public Property FaxNumber() As String
		Get
			FaxNumber = mstrFaxNumber
		End Get
		Set(ByVal Value As String)
			mstrFaxNumber = Value
		End Set
	End Property
	
	Public Property Website() As String
		Get
			Website = mstrWebsite
		End Get
		Set(ByVal Value As String)
			mstrWebsite = Value
		End Set
	End Property
	
	Public Property HMRCPaymentQuarterly() As Boolean
		Get
			HMRCPaymentQuarterly = mblnHMRCPaymentQuarterly
		End Get
		Set(ByVal Value As Boolean)
			mblnHMRCPaymentQuarterly = Value
		End Set
	End Property
	
	Public Property WorkTimes() As String
		Get
			WorkTimes = mstrWorkTimes
		End Get
		Set(ByVal Value As String)
			mstrWorkTimes = Value
		End Set
	End Property
	
	Public Property QuarterlyRptText() As String
		Get
			QuarterlyRptText = mstrQuarterlyRptText
		End Get
		Set(ByVal Value As String)
			mstrQuarterlyRptText = Value
		End Set
	End Property
	
	Public Property QuartRptModified() As String
		Get
			QuartRptModified = mstrQuartRptModified
		End Get
		Set(ByVal Value As String)
			mstrQuartRptModified = Value
		End Set
	End Property
	
	Public Property Signature() As String
		Get
			Signature = mstrSignature
		End Get
		Set(ByVal Value As String)
			mstrSignature = Value
		End Set
	End Property
	
	Public Property PayDirect() As Boolean
		Get
			PayDirect = mblnPayDirect
		End Get
		Set(ByVal Value As Boolean)
			mblnPayDirect = Value
		End Set
	End Property
	
	''' <summary>
	''' TotalDue returns the stored Double, with no total recomputed from other properties.
	''' </summary>
	Public Property TotalDue() As Double
		Get
			TotalDue = mdblTotalDue
		End Get
		Set(ByVal Value As Double)
			mdblTotalDue = Value
		End Set
	End Property
	
	Public Property EOYTotalSSPRecovery() As Double
		Get
			EOYTotalSSPRecovery = mdblEOYTotalSSPRecovery
		End Get
		Set(ByVal Value As Double)
			mdblEOYTotalSSPRecovery = Value
		End Set
	End Property
	
	Public Property Footer() As String
		Get
			Footer = mstrFooter
		End Get
		Set(ByVal Value As String)
			mstrFooter = Value
		End Set
	End Property
	
	Public Property FKContactBureau() As Integer
		Get
			FKContactBureau = mlngFKContactBureau
		End Get
		Set(ByVal Value As Integer)
			mlngFKContactBureau = Value
		End Set
	End Property
	
	Public Property TotalLinesOnUmbrella() As Boolean
		Get
			TotalLinesOnUmbrella = mblnTotalLinesOnUmbrella
		End Get
		Set(ByVal Value As Boolean)
			mblnTotalLinesOnUmbrella = Value
		End Set
	End Property
	
	''' <summary>
	''' DutyStart returns DateTime.MinValue while unset.
	''' </summary>
	Public Property DutyStart() As Date
		Get
			DutyStart = mdtmDutyStart
		End Get
		Set(ByVal Value As Date)
			mdtmDutyStart = Value
		End Set
	End Property
	
	Public Property DBPasingEnd() As Date
		Get
			DBPasingEnd = mdtmDBPasingEnd
		End Get
		Set(ByVal Value As Date)
			mdtmDBPasingEnd = Value
		End Set
	End Property
	
	''' <summary>
	''' WeeklyPostponement is independent of the NewEmp and EJ weekly values.
	''' </summary>
	Public Property WeeklyPostponement() As Integer
		Get
			WeeklyPostponement = mlngWeeklyPostponement
		End Get
		Set(ByVal Value As Integer)
			mlngWeeklyPostponement = Value
		End Set
	End Property
	
	Public Property TwoWeeklyPostponement() As Integer
		Get
			TwoWeeklyPostponement = mlngTwoWeeklyPostponement
		End Get
		Set(ByVal Value As Integer)
			mlngTwoWeeklyPostponement = Value
		End Set
	End Property
	
	Public Property FourWeeklyPostponement() As Integer
		Get
			FourWeeklyPostponement = mlngFourWeeklyPostponement
		End Get
		Set(ByVal Value As Integer)
			mlngFourWeeklyPostponement = Value
		End Set
	End Property
	
	Public Property MonthlyPostponement() As Integer
		Get
			MonthlyPostponement = mlngMonthlyPostponement
		End Get
		Set(ByVal Value As Integer)
			mlngMonthlyPostponement = Value
		End Set
	End Property
	
	Public Property EASNumberOfParts() As Integer
		Get
			EASNumberOfParts = mlngEASNumberOfParts
		End Get
		Set(ByVal Value As Integer)
			mlngEASNumberOfParts = Value
		End Set
	End Property
	
	Public Property EASUniquePartID() As String
		Get
			EASUniquePartID = mstrEASUniquePartID
		End Get
		Set(ByVal Value As String)
			mstrEASUniquePartID = Value
		End Set
	End Property
	
	Public Property EPSInactivityDate() As Date
		Get
			EPSInactivityDate = mdtmEPSInactivityDate
		End Get
		Set(ByVal Value As Date)
			mdtmEPSInactivityDate = Value
		End Set
	End Property
	
	''' <summary>
	''' AnnualTaxMonth returns whatever Integer was stored, including values outside 1 to 12.
	''' </summary>
	Public Property AnnualTaxMonth() As Integer
		Get
			AnnualTaxMonth = mlngAnnualTaxMonth
		End Get
		Set(ByVal Value As Integer)
			mlngAnnualTaxMonth = Value
		End Set
	End Property
	
	Public Property HMRCPayment() As Integer
		Get
			HMRCPayment = mlngHMRCPayment
		End Get
		Set(ByVal Value As Integer)
			mlngHMRCPayment = Value
		End Set
	End Property
	
	Public Property SplitPAYEScheme() As Boolean
		Get
			SplitPAYEScheme = mblnSplitPAYEScheme
		End Get
		Set(ByVal Value As Boolean)
			mblnSplitPAYEScheme = Value
		End Set
	End Property
	
	Public Property OnePageCalcAuditReport() As Boolean
		Get
			OnePageCalcAuditReport = mblnOnePageCalcAuditReport
		End Get
		Set(ByVal Value As Boolean)
			mblnOnePageCalcAuditReport = Value
		End Set
	End Property
	
	Public Property ForiegnTaxDeduction() As Boolean
		Get
			ForiegnTaxDeduction = mblnForiegnTaxDeduction
		End Get
		Set(ByVal Value As Boolean)
			mblnForiegnTaxDeduction = Value
		End Set
	End Property
	
	Public Property FKAdditionDeductionForiegnTax() As Integer
		Get
			FKAdditionDeductionForiegnTax = mlngFKAdditionDeductionForiegnTax
		End Get
		Set(ByVal Value As Integer)
			mlngFKAdditionDeductionForiegnTax = Value
		End Set
	End Property
	
	Public Property AllowTalmevikToAssessWorkers() As Boolean
		Get
			AllowTalmevikToAssessWorkers = mblnAllowTalmevikToAssessWorkers
		End Get
		Set(ByVal Value As Boolean)
			mblnAllowTalmevikToAssessWorkers = Value
		End Set
	End Property
	
	Public Property FKAEPensionSchemeType() As Integer
		Get
			FKAEPensionSchemeType = mlngFKAEPensionSchemeType
		End Get
		Set(ByVal Value As Integer)
			mlngFKAEPensionSchemeType = Value
		End Set
	End Property
	
	Public Property ThreeYearAnniversary() As Date
		Get
			ThreeYearAnniversary = mdtmThreeYearAnniversary
		End Get
		Set(ByVal Value As Date)
			mdtmThreeYearAnniversary = Value
		End Set
	End Property
	
	Public Property StagingAssesmentRun() As Boolean
		Get
			StagingAssesmentRun = mblnStagingAssesmentRun
		End Get
		Set(ByVal Value As Boolean)
			mblnStagingAssesmentRun = Value
		End Set
	End Property
	
	''' <summary>
	''' EmploymentAllowance holds whole numbers only. The fractional part of a Double argument is
	''' rounded away, with halves going to the even neighbour.
	''' </summary>
	Public Property EmploymentAllowance() As Integer
		Get
			EmploymentAllowance = mlngEmploymentAllowance
		End Get
		Set(ByVal Value As Integer)
			mlngEmploymentAllowance = Value
		End Set
	End Property
	
	Public Property COTAXUTR() As String
		Get
			COTAXUTR = mstrCOTAXUTR
		End Get
		Set(ByVal Value As String)
			mstrCOTAXUTR = Value
		End Set
	End Property
	
	Public Property SAUTR() As String
		Get
			SAUTR = mstrSAUTR
		End Get
		Set(ByVal Value As String)
			mstrSAUTR = Value
		End Set
	End Property
	
	Public Property FKBankAccountHMRC() As Integer
		Get
			FKBankAccountHMRC = mlngFKBankAccountHMRC
		End Get
		Set(ByVal Value As Integer)
			mlngFKBankAccountHMRC = Value
		End Set
	End Property
	
	Public Property UseBankForHMRCREpayments() As Boolean
		Get
			UseBankForHMRCREpayments = mblnUseBankForHMRCREpayments
		End Get
		Set(ByVal Value As Boolean)
			mblnUseBankForHMRCREpayments = Value
		End Set
	End Property
	
	Public Property BankAccountDetailsSentToHMRC() As Boolean
		Get
			BankAccountDetailsSentToHMRC = mblnBankAccountDetailsSentToHMRC
		End Get
		Set(ByVal Value As Boolean)
			mblnBankAccountDetailsSentToHMRC = Value
		End Set
	End Property
	
	Public Property EmpAllowSubmissionDate() As Date
		Get
			EmpAllowSubmissionDate = mdtmEmpAllowSubmissionDate
		End Get
		Set(ByVal Value As Date)
			mdtmEmpAllowSubmissionDate = Value
		End Set
	End Property
	
	Public Property MicroEmployerTempRelaxation() As Boolean
		Get
			MicroEmployerTempRelaxation = mblnMicroEmployerTempRelaxation
		End Get
		Set(ByVal Value As Boolean)
			mblnMicroEmployerTempRelaxation = Value
		End Set
	End Property
	
	Public Property PostponeAssessonStaging() As Boolean
		Get
			PostponeAssessonStaging = mblnPostponeAssessonStaging
		End Get
		Set(ByVal Value As Boolean)
			mblnPostponeAssessonStaging = Value
		End Set
	End Property
	
	Public Property PostponeNewEmployees() As Boolean
		Get
			PostponeNewEmployees = mblnPostponeNewEmployees
		End Get
		Set(ByVal Value As Boolean)
			mblnPostponeNewEmployees = Value
		End Set
	End Property
	
	Public Property EnableEJPostponement() As Boolean
		Get
			EnableEJPostponement = mblnEnableEJPostponement
		End Get
		Set(ByVal Value As Boolean)
			mblnEnableEJPostponement = Value
		End Set
	End Property
	
	Public Property PRPalignedToTaxperiod() As Boolean
		Get
			PRPalignedToTaxperiod = mblnPRPalignedToTaxperiod
		End Get
		Set(ByVal Value As Boolean)
			mblnPRPalignedToTaxperiod = Value
		End Set
	End Property
	
	Public Property ProRataAgreement() As Boolean
		Get
			ProRataAgreement = mblnProRataAgreement
		End Get
		Set(ByVal Value As Boolean)
			mblnProRataAgreement = Value
		End Set
	End Property
	
	Public Property DelayAssessmentDate() As Date
		Get
			DelayAssessmentDate = mdtmDelayAssessmentDate
		End Get
		Set(ByVal Value As Date)
			mdtmDelayAssessmentDate = Value
		End Set
	End Property
	
	Public Property WeeklyPostponementNewEmp() As Integer
		Get
			WeeklyPostponementNewEmp = mlngWeeklyPostponementNewEmp
		End Get
		Set(ByVal Value As Integer)
			mlngWeeklyPostponementNewEmp = Value
		End Set
	End Property
	
	Public Property TwoWeeklyPostponementNewEmp() As Integer
		Get
			TwoWeeklyPostponementNewEmp = mlngTwoWeeklyPostponementNewEmp
		End Get
		Set(ByVal Value As Integer)
			mlngTwoWeeklyPostponementNewEmp = Value
		End Set
	End Property
	
	Public Property FourWeeklyPostponementNewEmp() As Integer
		Get
			FourWeeklyPostponementNewEmp = mlngFourWeeklyPostponementNewEmp
		End Get
		Set(ByVal Value As Integer)
			mlngFourWeeklyPostponementNewEmp = Value
		End Set
	End Property
	
	Public Property MonthlyPostponementNewEmp() As Integer
		Get
			MonthlyPostponementNewEmp = mlngMonthlyPostponementNewEmp
		End Get
		Set(ByVal Value As Integer)
			mlngMonthlyPostponementNewEmp = Value
		End Set
	End Property
	
	''' <summary>
	''' PostponeAllNewEmps reads -1 after a loosely typed caller assigns True.
	''' </summary>
	Public Property PostponeAllNewEmps() As Integer
		Get
			PostponeAllNewEmps = mlngPostponeAllNewEmps
		End Get
		Set(ByVal Value As Integer)
			mlngPostponeAllNewEmps = Value
		End Set
	End Property
	
	Public Property WeeklyPostponementEJ() As Integer
		Get
			WeeklyPostponementEJ = mlngWeeklyPostponementEJ
		End Get
		Set(ByVal Value As Integer)
			mlngWeeklyPostponementEJ = Value
		End Set
	End Property
	
	Public Property TwoWeeklyPostponementEJ() As Integer
		Get
			TwoWeeklyPostponementEJ = mlngTwoWeeklyPostponementEJ
		End Get
		Set(ByVal Value As Integer)
			mlngTwoWeeklyPostponementEJ = Value
		End Set
	End Property
	
	Public Property FourWeeklyPostponementEJ() As Integer
		Get
			FourWeeklyPostponementEJ = mlngFourWeeklyPostponementEJ
		End Get
		Set(ByVal Value As Integer)
			mlngFourWeeklyPostponementEJ = Value
		End Set
	End Property
	
	Public Property MonthlyPostponementEJ() As Integer
		Get
			MonthlyPostponementEJ = mlngMonthlyPostponementEJ
		End Get
		Set(ByVal Value As Integer)
			mlngMonthlyPostponementEJ = Value
		End Set
	End Property
	
	Public Property PostponeAllEJs() As Integer
		Get
			PostponeAllEJs = mlngPostponeAllEJs
		End Get
		Set(ByVal Value As Integer)
			mlngPostponeAllEJs = Value
		End Set
	End Property
	
	Public Property DefineOwnPostponementOnStaging() As Boolean
		Get
			DefineOwnPostponementOnStaging = mblnDefineOwnPostponementOnStaging
		End Get
		Set(ByVal Value As Boolean)
			mblnDefineOwnPostponementOnStaging = Value
		End Set
	End Property
	
	Public Property WholeMonthPostponementOnNewEmp() As Boolean
		Get
			WholeMonthPostponementOnNewEmp = mblnWholeMonthPostponementOnNewEmp
		End Get
		Set(ByVal Value As Boolean)
			mblnWholeMonthPostponementOnNewEmp = Value
		End Set
	End Property
	
	Public Property WholeMonthPostponementOnEJ() As Boolean
		Get
			WholeMonthPostponementOnEJ = mblnWholeMonthPostponementOnEJ
		End Get
		Set(ByVal Value As Boolean)
			mblnWholeMonthPostponementOnEJ = Value
		End Set
	End Property
	
	Public Property EffectiveDateOption() As Integer
		Get
			EffectiveDateOption = mlngEffectiveDateOption
		End Get
		Set(ByVal Value As Integer)
			mlngEffectiveDateOption = Value
		End Set
	End Property
	
	Public Property EmailDeliveryMethodEnum() As Integer
		Get
			EmailDeliveryMethodEnum = mlngEmailDeliveryMethodEnum
		End Get
		Set(ByVal Value As Integer)
			mlngEmailDeliveryMethodEnum = Value
		End Set
	End Property
	
	Public Property EmailSmtpServer() As String
		Get
			EmailSmtpServer = mstrEmailSmtpServer
		End Get
		Set(ByVal Value As String)
			mstrEmailSmtpServer = Value
		End Set
	End Property
	
	''' <summary>
	''' The port is a plain Integer, so 0 or a number above 65535 is kept as given.
	''' </summary>
	Public Property EmailSmtpPortNo() As Integer
		Get
			EmailSmtpPortNo = mlngEmailSmtpPortNo
		End Get
		Set(ByVal Value As Integer)
			mlngEmailSmtpPortNo = Value
		End Set
	End Property
	
	Public Property EmailLoginName() As String
		Get
			EmailLoginName = mstrEmailLoginName
		End Get
		Set(ByVal Value As String)
			mstrEmailLoginName = Value
		End Set
	End Property
	
	''' <summary>
	''' The login password is returned exactly as stored, with no transformation.
	''' </summary>
	Public Property EmailLoginPassword() As String
		Get
			EmailLoginPassword = mstrEmailLoginPassword
		End Get
		Set(ByVal Value As String)
			mstrEmailLoginPassword = Value
		End Set
	End Property
	
	Public Property EmailSenderName() As String
		Get
			EmailSenderName = mstrEmailSenderName
		End Get
		Set(ByVal Value As String)
			mstrEmailSenderName = Value
		End Set
	End Property
	
	Public Property BFEmpAllowance() As Double
		Get
			BFEmpAllowance = mdblBFEmpAllowance
		End Get
		Set(ByVal Value As Double)
			mdblBFEmpAllowance = Value
		End Set
	End Property
	
	Public Property EASetAndEPSSubmittedPeriod() As Integer
		Get
			EASetAndEPSSubmittedPeriod = mlngEASetAndEPSSubmittedPeriod
		End Get
		Set(ByVal Value As Integer)
			mlngEASetAndEPSSubmittedPeriod = Value
		End Set
	End Property
	
	Public Property EmailSmtpSSL() As Boolean
		Get
			EmailSmtpSSL = mblnEmailSmtpSSL
		End Get
		Set(ByVal Value As Boolean)
			mblnEmailSmtpSSL = Value
		End Set
	End Property
	
	Public Property EmailSenderAddress() As String
		Get
			EmailSenderAddress = mstrEmailSenderAddress
		End Get
		Set(ByVal Value As String)
			mstrEmailSenderAddress = Value
		End Set
	End Property
	
	Public Property LastDateOfReportedInactivity() As Date
		Get
			LastDateOfReportedInactivity = mdtmLastDateOfReportedInactivity
		End Get
		Set(ByVal Value As Date)
			mdtmLastDateOfReportedInactivity = Value
		End Set
	End Property
	
	Public Property EmailSubject() As String
		Get
			EmailSubject = mstrEmailSubject
		End Get
		Set(ByVal Value As String)
			mstrEmailSubject = Value
		End Set
	End Property
	
	Public Property EmailMessage() As String
		Get
			EmailMessage = mstrEmailMessage
		End Get
		Set(ByVal Value As String)
			mstrEmailMessage = Value
		End Set
	End Property
	
	''' <summary>
	''' enmPortalStatus returns a bare Integer. Any named meaning lies outside this class.
	''' </summary>
	Public Property enmPortalStatus() As Integer
		Get
			enmPortalStatus = mlngenmPortalStatus
		End Get
		Set(ByVal Value As Integer)
			mlngenmPortalStatus = Value
		End Set
	End Property
	
	''' <summary>
	''' WPKCompany starts at 0 and never follows PKCompany.
	''' </summary>
	Public Property WPKCompany() As Integer
		Get
			WPKCompany = mlngWPKCompany
		End Get
		Set(ByVal Value As Integer)
			mlngWPKCompany = Value
		End Set
	End Property
	
	Public Property enmPortalRowStatus() As Integer
		Get
			enmPortalRowStatus = mlngenmPortalRowStatus
		End Get
		Set(ByVal Value As Integer)
			mlngenmPortalRowStatus = Value
		End Set
	End Property
	
	Public Property EABroughtForwardPeriod() As Integer
		Get
			EABroughtForwardPeriod = mlngEABroughtForwardPeriod
		End Get
		Set(ByVal Value As Integer)
			mlngEABroughtForwardPeriod = Value
		End Set
	End Property
	
	Public Property AEActionPlanCreated() As Boolean
		Get
			AEActionPlanCreated = mblnAEActionPlanCreated
		End Get
		Set(ByVal Value As Boolean)
			mblnAEActionPlanCreated = Value
		End Set
	End Property
	
	Public Property AECostAnalysisProduced() As Boolean
		Get
			AECostAnalysisProduced = mblnAECostAnalysisProduced
		End Get
		Set(ByVal Value As Boolean)
			mblnAECostAnalysisProduced = Value
		End Set
	End Property
	
	Public Property AEEmployerDataVerified() As Boolean
		Get
			AEEmployerDataVerified = mblnAEEmployerDataVerified
		End Get
		Set(ByVal Value As Boolean)
			mblnAEEmployerDataVerified = Value
		End Set
	End Property
	
	Public Property AEDeclarationOfComplianceSubmitted() As Boolean
		Get
			AEDeclarationOfComplianceSubmitted = mblnAEDeclarationOfComplianceSubmitted
		End Get
		Set(ByVal Value As Boolean)
			mblnAEDeclarationOfComplianceSubmitted = Value
		End Set
	End Property
	
	Public Property TalmevikToSubmitAEComms() As Boolean
		Get
			TalmevikToSubmitAEComms = mblnTalmevikToSubmitAEComms
		End Get
		Set(ByVal Value As Boolean)
			mblnTalmevikToSubmitAEComms = Value
		End Set
	End Property
	
	Public Property TalmevikToProduceAELetters() As Boolean
		Get
			TalmevikToProduceAELetters = mblnTalmevikToProduceAELetters
		End Get
		Set(ByVal Value As Boolean)
			mblnTalmevikToProduceAELetters = Value
		End Set
	End Property
	
	Public Property CompanyEmailSubject() As String
		Get
			CompanyEmailSubject = mstrCompanyEmailSubject
		End Get
		Set(ByVal Value As String)
			mstrCompanyEmailSubject = Value
		End Set
	End Property
	
	Public Property CompanyEmailMessage() As String
		Get
			CompanyEmailMessage = mstrCompanyEmailMessage
		End Get
		Set(ByVal Value As String)
			mstrCompanyEmailMessage = Value
		End Set
	End Property
	
	Public Property enmPensionCalculated() As Integer
		Get
			enmPensionCalculated = mlngenmPensionCalculated
		End Get
		Set(ByVal Value As Integer)
			mlngenmPensionCalculated = Value
		End Set
	End Property
	
	Public Property NestRetrieveCurrentSetupDetails() As Boolean
		Get
			NestRetrieveCurrentSetupDetails = mblnNestRetrieveCurrentSetupDetails
		End Get
		Set(ByVal Value As Boolean)
			mblnNestRetrieveCurrentSetupDetails = Value
		End Set
	End Property
	
	Public Property enmMonthlyPayslipDateSetting() As Integer
		Get
			enmMonthlyPayslipDateSetting = mlngenmMonthlyPayslipDateSetting
		End Get
		Set(ByVal Value As Integer)
			mlngenmMonthlyPayslipDateSetting = Value
		End Set
	End Property
	
	''' <summary>
	''' DayOfMonth returns whatever Integer was stored, such as 31, even for a month that has fewer
	''' days.
	''' </summary>
	Public Property DayOfMonth() As Integer
		Get
			DayOfMonth = mlngDayOfMonth
		End Get
		Set(ByVal Value As Integer)
			mlngDayOfMonth = Value
		End Set
	End Property
	
	Public Property enmWeekInMonth() As Integer
		Get
			enmWeekInMonth = mlngenmWeekInMonth
		End Get
		Set(ByVal Value As Integer)
			mlngenmWeekInMonth = Value
		End Set
	End Property
	
	Public Property enmDayOfWeek() As Integer
		Get
			enmDayOfWeek = mlngenmDayOfWeek
		End Get
		Set(ByVal Value As Integer)
			mlngenmDayOfWeek = Value
		End Set
	End Property
	
	Public Property AutoEnrolmentNotes() As String
		Get
			AutoEnrolmentNotes = mstrAutoEnrolmentNotes
		End Get
		Set(ByVal Value As String)
			mstrAutoEnrolmentNotes = Value
		End Set
	End Property
	
	Public Property enmPayPeriodPRPType() As Integer
		Get
			enmPayPeriodPRPType = mlngenmPayPeriodPRPType
		End Get
		Set(ByVal Value As Integer)
			mlngenmPayPeriodPRPType = Value
		End Set
	End Property
	
	Public Property AutoEnrolmentLetter() As String
		Get
			AutoEnrolmentLetter = mstrAutoEnrolmentLetter
		End Get
		Set(ByVal Value As String)
			mstrAutoEnrolmentLetter = Value
		End Set
	End Property
	
	Public Property AutoEnrolmentInsert() As String
		Get
			AutoEnrolmentInsert = mstrAutoEnrolmentInsert
		End Get
		Set(ByVal Value As String)
			mstrAutoEnrolmentInsert = Value
		End Set
	End Property
	
	Public Property NonEnrolmentLetter() As String
		Get
			NonEnrolmentLetter = mstrNonEnrolmentLetter
		End Get
		Set(ByVal Value As String)
			mstrNonEnrolmentLetter = Value
		End Set
	End Property
	
	''' <summary>
	''' PostponementLetter is the last of the letter Strings and is independent of the others.
	''' </summary>
	Public Property PostponementLetter() As String
		Get
			PostponementLetter = mstrPostponementLetter
		End Get
		Set(ByVal Value As String)
			mstrPostponementLetter = Value
		End Set
	End Property
End Class
