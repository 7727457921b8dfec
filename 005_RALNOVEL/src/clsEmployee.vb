Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one Employee row (table tblEmployee):
''' every column of the table, each named as the column without its type prefix, as clsQTACBL
''' fills them. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsEmployee_NET.clsEmployee")> Public Class clsEmployee
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsEmployee"
	
	'Properties
	Private mlngPKEmployee As Integer
	''' <summary>
	''' Each backing field below keeps its type's default value until its setter is called. Boolean
	''' fields start False, Integer and Double fields start at 0, Date fields start at the default
	''' Date value, and String fields start as Nothing. A freshly created clsEmployee therefore
	''' reads as zeros, False values and Nothing strings.
	''' </summary>
	Private mblnQualTransferToAE As Boolean
	''' <summary>
	''' A Date field cannot hold Nothing. Before it is assigned it reads #1/1/0001 12:00:00 AM#, and
	''' assigning Nothing stores that same value. So a test such as BFAlreadyPayingIntoAEScheme =
	''' Nothing is True both for an unset field and for one explicitly set to Nothing.
	''' </summary>
	Private mdtmBFAlreadyPayingIntoAEScheme As Date
	''' <summary>
	''' Fields with the mlng prefix are declared As Integer, which is 32-bit in .NET, so they hold
	''' -2,147,483,648 to 2,147,483,647. A source value of 3,000,000,000 raises an overflow error
	''' when it is converted for the setter, before this class sees it.
	''' </summary>
	Private mlngCurTaxAtWM As Integer
	Private mlngCurTaxPeriodWM As Integer
	''' <summary>
	''' A Boolean keeps only True or False, so a False read cannot tell a value that was never set
	''' from one that was set to False.
	''' </summary>
	Private mblnFPSSubmitted As Boolean
	Private mlngLastPayStatus As Integer
	Private mlngLastPayWM As Integer
	Private mdtmLastPIWDate As Date
	Private mlngLastTaxWM As Integer
	''' <summary>
	''' Locked and LockedBy are separate fields with no link between them. Setting Locked to True
	''' leaves LockedBy unchanged, and clearing LockedBy does not reset Locked, so callers keep the
	''' pair consistent themselves.
	''' </summary>
	Private mblnLocked As Boolean
	''' <summary>
	''' String fields start as Nothing, not as an empty string. Visual Basic functions such as Len
	''' and Trim treat Nothing as zero length. Calling an instance method such as .Trim() directly
	''' on an unset property raises a NullReferenceException.
	''' </summary>
	Private mstrLockedBy As String
	''' <summary>
	''' NewTaxCode and CurTaxCode are held apart, and storing a value in one never copies to or
	''' alters the other. The same holds for NewTaxCodeTaxBasis and CumulativeTaxBasis.
	''' </summary>
	Private mstrNewTaxCode As String
	Private mblnNewTaxCodeTaxBasis As Boolean
	Private mlngNoWeeksSSP As Integer
	Private mblnP38Sdeclaration As Boolean
	Private mstrP451CorrelationID As String
	Private mstrP451Status As String
	Private mdtmP45EnteredDate As Date
	Private mlngProRataCalculationType As Integer
	Private mlngProRataDaysWorked As Integer
	Private mblnProRataFirstPayment As Boolean
	Private mdtmSLoanStopDate As Date
	Private mdtmSSPStartDate As Date
	Private mlngStartPayWM As Integer
	Private mdtmStudentLoanStartDate As Date
	Private mdtmTUPE As Date
	Private mstrWNUCorrelationID As String
	Private mblnWNUDue As Boolean
	Private mstrWNUStatus As String
	''' <summary>
	''' The FK-prefixed fields hold only Integer numbers. Nothing in this class looks up, loads or
	''' checks any related row, and an unset one reads 0.
	''' </summary>
	Private mlngFKAEGroup As Integer
	Private mlngFKBankAccount As Integer
	Private mlngFKCompany As Integer
	Private mlngFKDepartment As Integer
	Private mlngFKDivision As Integer
	Private mlngFKLUNICode As Integer
	Private mlngFKLUPayFrequency As Integer
	Private mlngFKLUPaymentMethod As Integer
	Private mlngFKLUPayrollStatus As Integer
	Private mlngFKLUPensionSchemeType As Integer
	Private mlngFKLUTitle As Integer
	Private mlngFKLUVPDBName As Integer
	Private mlngFKLocation As Integer
	Private mlngFKPaymentSource As Integer
	Private mblnActiveAEPension As Boolean
	Private mblnAlreadyInQualifyingScheme As Boolean
	Private mblnApplyDirectorNIRules As Boolean
	Private mblnCumulativeTaxBasis As Boolean
	Private mblnDirector As Boolean
	Private mblnEJTriggeredDuringQualifyingPension As Boolean
	Private mblnEmpInQualifyingSchemePriorToStaging As Boolean
	Private mblnExludedFromAE As Boolean
	Private mblnHolidayHours As Boolean
	Private mblnIrregularPayment As Boolean
	Private mblnNoPostponement As Boolean
	Private mblnOldPayrollIDUnknown As Boolean
	Private mblnPostponementLetterReceived As Boolean
	Private mblnQPayMode As Boolean
	Private mblnSalaried As Boolean
	Private mblnStudentLoan As Boolean
	''' <summary>
	''' When a numeric source value is converted to Boolean, 0 becomes False and any other number,
	''' such as 1 or -1, becomes True. Converting True back with CInt gives -1, not 1, which matters
	''' if the flag is written back as a number.
	''' </summary>
	Private mblnMigrationDone As Boolean
	Private mblnSubcontractor As Boolean
	''' <summary>
	''' Double fields hold binary floating-point approximations, so a value such as 0.1 is not
	''' stored exactly. Two computed amounts that print the same can still compare unequal with =.
	''' </summary>
	Private mdblHolsAllowance As Double
	Private mdblHolsTaken As Double
	Private mdblP45GP As Double
	Private mdblP45Tax As Double
	''' <summary>
	''' PartnershipUTR is held as a Double rather than as text, so leading zeros of a digit string
	''' are not kept: a source value "0123" reads back as 123. Whole numbers stay exact only up to
	''' 9,007,199,254,740,992.
	''' </summary>
	Private mdblPartnershipUTR As Double
	Private mdblPayRate As Double
	Private mdblQualifyingEarnings As Double
	Private mdblSalary As Double
	Private mdblStdHours As Double
	Private mdblSubContractorUTR As Double
	Private mdtmAEEmployeeEligibleDate As Date
	Private mdtmAESchemeJoinDate As Date
	Private mdtmCategorisationDate As Date
	Private mdtmContractualEnrolment As Date
	Private mdtmDOB As Date
	Private mdtmDateEmpCeasedContribs As Date
	Private mdtmDateEmpLastOptedOut As Date
	Private mdtmDirectorDate As Date
	Private mdtmEJPostponementDate As Date
	Private mdtmEmpPostponementEndDate As Date
	Private mdtmJobholderOptOut As Date
	Private mdtmJoinDate As Date
	Private mdtmLeaveDate As Date
	Private mdtmOptInEnrolment As Date
	Private mdtmPayDate As Date
	Private mdtmWorkerPostponeDate As Date
	Private mlngAECategory As Integer
	Private mlngBusinessType As Integer
	Private mlngGender As Integer
	Private mlngMaritalStatus As Integer
	Private mlngNOWPensionRecordType As Integer
	Private mlngRetirementAge As Integer
	Private mlngTaxTreatment As Integer
	''' <summary>
	''' WPKEmployee is its own Integer field, independent of PKEmployee, and setting one leaves the
	''' other as it was.
	''' </summary>
	Private mlngWPKEmployee As Integer
	''' <summary>
	''' The field and its property keep the lowercase enm prefix in their names, so callers must
	''' write enmPortalRowStatus exactly so. The value is a plain Integer with no enum type
	''' attached.
	''' </summary>
	Private mlngenmPortalRowStatus As Integer
	''' <summary>
	''' The four address lines are separate strings. No property joins, trims or reorders them, so
	''' any spacing or blank lines given by the source are kept.
	''' </summary>
	Private mstrAddress1 As String
	Private mstrAddress2 As String
	Private mstrAddress3 As String
	Private mstrAddress4 As String
	Private mstrCISCorrelationID As String
	Private mstrCISError As String
	Private mstrCISStatus As String
	Private mstrCompanyRegistrationNumber As String
	Private mstrCurTaxCode As String
	Private mstrEmailAddress As String
	Private mstrForeignCountry As String
	Private mstrForenames As String
	Private mstrHRVerificatioNo As String
	Private mstrIRPRNumber As String
	Private mstrNINumber As String
	''' <summary>
	''' NormalHoursWorked is held as text while StdHours is a Double, so numeric use of this value
	''' needs a conversion by the caller. For example, Val("37.5") returns 37.5 and Val("") returns
	''' 0.
	''' </summary>
	Private mstrNormalHoursWorked As String
	Private mstrOptoutRef As String
	Private mstrPartnershipName As String
	Private mstrPassportNo As String
	Private mstrPhoneNumber As String
	Private mstrPhoneNumber2 As String
	Private mstrPostcode As String
	Private mstrStaffNo As String
	Private mstrSubcontractorVerificationNumber As String
	Private mstrSurname As String
	Private mstrTradingName As String
	Private mstrVATNumber As String
	''' <summary>
	''' The BF and CF holiday credit fields are independent Doubles. No property computes one from
	''' another, so any balance made from them is worked out outside this class.
	''' </summary>
	Private mdblBFHolidayCreditsAccrued As Double
	Private mdblBFHolidayCreditsAdjustment As Double
	Private mdblBFHolidayCreditsTaken As Double
	Private mdblCFHolidayCreditsAccrued As Double
	Private mdblCFHolidayCreditsAdjustment As Double
	Private mdblCFHolidayCreditsTaken As Double
	Private mlngCalculationType As Integer
	Private mdblHolidayGPPer As Double
	''' <summary>
	''' The UserDefinedFlag fields are plain Booleans with no meaning attached in this class, and
	''' each starts False.
	''' </summary>
	Private mblnUserDefinedFlag1 As Boolean
	Private mblnUserDefinedFlag2 As Boolean
	Private mblnUserDefinedFlag3 As Boolean
	Private mblnUserDefinedFlag4 As Boolean
	Private mblnUserDefinedFlag5 As Boolean
	
	''' <summary>
	''' Each property below wraps exactly one backing field of matching type and reads or writes no
	''' other state. Properties can therefore be set in any order, and setting one never changes
	''' what another returns.
	''' </summary>
	Public Property PKEmployee() As Integer
		Get
			' The getter returns its value by assigning to the property's own name, the older
			' Visual Basic form. The value is handed back when the Get block ends.
			PKEmployee = mlngPKEmployee
		End Get
		Set(ByVal Value As Integer)
			' The setter receives Value already converted to Integer. When the calling file has
			' Option Strict Off, an Object such as a database field is converted at the call. A
			' value that cannot convert, DBNull for instance, raises InvalidCastException before
			' this line runs.
			mlngPKEmployee = Value
		End Set
	End Property
	
	Public Property QualTransferToAE() As Boolean
		Get
			QualTransferToAE = mblnQualTransferToAE
		End Get
		Set(ByVal Value As Boolean)
			' Reads return the last value set, and nothing here resets it. An object reused for
			' another row keeps this value unless it is assigned again.
			mblnQualTransferToAE = Value
		End Set
	End Property
	
	Public Property BFAlreadyPayingIntoAEScheme() As Date
		Get
			' An unset date returns #1/1/0001#. That value lies below the range that some database
			' date types accept, so code writing it back to a column may have to map it first.
			BFAlreadyPayingIntoAEScheme = mdtmBFAlreadyPayingIntoAEScheme
		End Get
		Set(ByVal Value As Date)
			' A Date also carries a time of day. Noon on a given day compares greater than that
			' same day at midnight, so a stored time part affects equality tests against date-only
			' values.
			mdtmBFAlreadyPayingIntoAEScheme = Value
		End Set
	End Property
	
	Public Property CurTaxAtWM() As Integer
		Get
			CurTaxAtWM = mlngCurTaxAtWM
		End Get
		Set(ByVal Value As Integer)
			' An Integer setter given a fractional number, such as a Double from a calculation,
			' receives it after Visual Basic conversion, which rounds half to even: 2.5 becomes 2
			' and 3.5 becomes 4.
			mlngCurTaxAtWM = Value
		End Set
	End Property
	
	Public Property CurTaxPeriodWM() As Integer
		Get
			CurTaxPeriodWM = mlngCurTaxPeriodWM
		End Get
		Set(ByVal Value As Integer)
			mlngCurTaxPeriodWM = Value
		End Set
	End Property
	
	Public Property FPSSubmitted() As Boolean
		Get
			FPSSubmitted = mblnFPSSubmitted
		End Get
		Set(ByVal Value As Boolean)
			' Like every Boolean here, this one starts False, so a new object reads as not set
			' until a caller assigns True.
			mblnFPSSubmitted = Value
		End Set
	End Property
	
	Public Property LastPayStatus() As Integer
		Get
			LastPayStatus = mlngLastPayStatus
		End Get
		Set(ByVal Value As Integer)
			mlngLastPayStatus = Value
		End Set
	End Property
	
	Public Property LastPayWM() As Integer
		Get
			LastPayWM = mlngLastPayWM
		End Get
		Set(ByVal Value As Integer)
			mlngLastPayWM = Value
		End Set
	End Property
	
	Public Property LastPIWDate() As Date
		Get
			LastPIWDate = mdtmLastPIWDate
		End Get
		Set(ByVal Value As Date)
			mdtmLastPIWDate = Value
		End Set
	End Property
	
	Public Property LastTaxWM() As Integer
		Get
			LastTaxWM = mlngLastTaxWM
		End Get
		Set(ByVal Value As Integer)
			mlngLastTaxWM = Value
		End Set
	End Property
	
	Public Property Locked() As Boolean
		Get
			Locked = mblnLocked
		End Get
		Set(ByVal Value As Boolean)
			' No code in this class looks at Locked when other properties are set, so an object
			' with Locked True still accepts every setter call.
			mblnLocked = Value
		End Set
	End Property
	
	Public Property LockedBy() As String
		Get
			LockedBy = mstrLockedBy
		End Get
		Set(ByVal Value As String)
			' LockedBy stores whatever string it is given, including Nothing or an empty string,
			' with no trimming or length limit.
			mstrLockedBy = Value
		End Set
	End Property
	
	Public Property NewTaxCode() As String
		Get
			NewTaxCode = mstrNewTaxCode
		End Get
		Set(ByVal Value As String)
			' The code is stored exactly as given, case and spaces included. Nothing here parses
			' it or compares it with CurTaxCode.
			mstrNewTaxCode = Value
		End Set
	End Property
	
	Public Property NewTaxCodeTaxBasis() As Boolean
		Get
			NewTaxCodeTaxBasis = mblnNewTaxCodeTaxBasis
		End Get
		Set(ByVal Value As Boolean)
			mblnNewTaxCodeTaxBasis = Value
		End Set
	End Property
	
	Public Property NoWeeksSSP() As Integer
		Get
			NoWeeksSSP = mlngNoWeeksSSP
		End Get
		Set(ByVal Value As Integer)
			' Any Integer is accepted, including negative numbers, since no range check applies.
			mlngNoWeeksSSP = Value
		End Set
	End Property
	
	Public Property P38Sdeclaration() As Boolean
		Get
			P38Sdeclaration = mblnP38Sdeclaration
		End Get
		Set(ByVal Value As Boolean)
			mblnP38Sdeclaration = Value
		End Set
	End Property
	
	Public Property P451CorrelationID() As String
		Get
			P451CorrelationID = mstrP451CorrelationID
		End Get
		Set(ByVal Value As String)
			mstrP451CorrelationID = Value
		End Set
	End Property
	
	Public Property P451Status() As String
		Get
			P451Status = mstrP451Status
		End Get
		Set(ByVal Value As String)
			mstrP451Status = Value
		End Set
	End Property
	
	Public Property P45EnteredDate() As Date
		Get
			P45EnteredDate = mdtmP45EnteredDate
		End Get
		Set(ByVal Value As Date)
			' Like every Date property here, this one has no separate "no value" flag, so the
			' default Date value is the only sign that it is unset.
			mdtmP45EnteredDate = Value
		End Set
	End Property
	
	Public Property ProRataCalculationType() As Integer
		Get
			ProRataCalculationType = mlngProRataCalculationType
		End Get
		Set(ByVal Value As Integer)
			mlngProRataCalculationType = Value
		End Set
	End Property
	
	Public Property ProRataDaysWorked() As Integer
		Get
			ProRataDaysWorked = mlngProRataDaysWorked
		End Get
		Set(ByVal Value As Integer)
			mlngProRataDaysWorked = Value
		End Set
	End Property
	
	Public Property ProRataFirstPayment() As Boolean
		Get
			ProRataFirstPayment = mblnProRataFirstPayment
		End Get
		Set(ByVal Value As Boolean)
			mblnProRataFirstPayment = Value
		End Set
	End Property
	
	Public Property SLoanStopDate() As Date
		Get
			SLoanStopDate = mdtmSLoanStopDate
		End Get
		Set(ByVal Value As Date)
			mdtmSLoanStopDate = Value
		End Set
	End Property
	
	Public Property SSPStartDate() As Date
		Get
			SSPStartDate = mdtmSSPStartDate
		End Get
		Set(ByVal Value As Date)
			mdtmSSPStartDate = Value
		End Set
	End Property
	
	Public Property StartPayWM() As Integer
		Get
			StartPayWM = mlngStartPayWM
		End Get
		Set(ByVal Value As Integer)
			mlngStartPayWM = Value
		End Set
	End Property
	
	Public Property StudentLoanStartDate() As Date
		Get
			StudentLoanStartDate = mdtmStudentLoanStartDate
		End Get
		Set(ByVal Value As Date)
			mdtmStudentLoanStartDate = Value
		End Set
	End Property
	
	Public Property TUPE() As Date
		Get
			TUPE = mdtmTUPE
		End Get
		Set(ByVal Value As Date)
			mdtmTUPE = Value
		End Set
	End Property
	
	Public Property WNUCorrelationID() As String
		Get
			WNUCorrelationID = mstrWNUCorrelationID
		End Get
		Set(ByVal Value As String)
			mstrWNUCorrelationID = Value
		End Set
	End Property
	
	Public Property WNUDue() As Boolean
		Get
			WNUDue = mblnWNUDue
		End Get
		Set(ByVal Value As Boolean)
			mblnWNUDue = Value
		End Set
	End Property
	
	Public Property WNUStatus() As String
		Get
			WNUStatus = mstrWNUStatus
		End Get
		Set(ByVal Value As String)
			mstrWNUStatus = Value
		End Set
	End Property
	
	Public Property FKAEGroup() As Integer
		Get
			FKAEGroup = mlngFKAEGroup
		End Get
		Set(ByVal Value As Integer)
			' Assigning 0 cannot be told apart from never assigning, because an unset FK property
			' also reads 0.
			mlngFKAEGroup = Value
		End Set
	End Property
	
	Public Property FKBankAccount() As Integer
		Get
			FKBankAccount = mlngFKBankAccount
		End Get
		Set(ByVal Value As Integer)
			mlngFKBankAccount = Value
		End Set
	End Property
	
	Public Property FKCompany() As Integer
		Get
			FKCompany = mlngFKCompany
		End Get
		Set(ByVal Value As Integer)
			' FKCompany here is the same kind of plain Integer as the FKCompany property of
			' clsDepartment and clsDivision. The objects hold no references to each other, so
			' relating them is left to the caller.
			mlngFKCompany = Value
		End Set
	End Property
	
	Public Property FKDepartment() As Integer
		Get
			FKDepartment = mlngFKDepartment
		End Get
		Set(ByVal Value As Integer)
			' Only a number is stored here, and no clsDepartment object is held or looked up. To
			' find one whose PKDepartment equals this value, a caller searches a clsDepartments
			' collection, whose Item takes a 1-based index or a string key.
			mlngFKDepartment = Value
		End Set
	End Property
	
	Public Property FKDivision() As Integer
		Get
			FKDivision = mlngFKDivision
		End Get
		Set(ByVal Value As Integer)
			mlngFKDivision = Value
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
	
	Public Property FKLUPayFrequency() As Integer
		Get
			FKLUPayFrequency = mlngFKLUPayFrequency
		End Get
		Set(ByVal Value As Integer)
			mlngFKLUPayFrequency = Value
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
	
	Public Property FKLUPayrollStatus() As Integer
		Get
			FKLUPayrollStatus = mlngFKLUPayrollStatus
		End Get
		Set(ByVal Value As Integer)
			mlngFKLUPayrollStatus = Value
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
	
	Public Property FKLUTitle() As Integer
		Get
			FKLUTitle = mlngFKLUTitle
		End Get
		Set(ByVal Value As Integer)
			mlngFKLUTitle = Value
		End Set
	End Property
	
	Public Property FKLUVPDBName() As Integer
		Get
			FKLUVPDBName = mlngFKLUVPDBName
		End Get
		Set(ByVal Value As Integer)
			mlngFKLUVPDBName = Value
		End Set
	End Property
	
	Public Property FKLocation() As Integer
		Get
			FKLocation = mlngFKLocation
		End Get
		Set(ByVal Value As Integer)
			mlngFKLocation = Value
		End Set
	End Property
	
	Public Property FKPaymentSource() As Integer
		Get
			FKPaymentSource = mlngFKPaymentSource
		End Get
		Set(ByVal Value As Integer)
			mlngFKPaymentSource = Value
		End Set
	End Property
	
	Public Property ActiveAEPension() As Boolean
		Get
			ActiveAEPension = mblnActiveAEPension
		End Get
		Set(ByVal Value As Boolean)
			mblnActiveAEPension = Value
		End Set
	End Property
	
	Public Property AlreadyInQualifyingScheme() As Boolean
		Get
			AlreadyInQualifyingScheme = mblnAlreadyInQualifyingScheme
		End Get
		Set(ByVal Value As Boolean)
			mblnAlreadyInQualifyingScheme = Value
		End Set
	End Property
	
	Public Property ApplyDirectorNIRules() As Boolean
		Get
			ApplyDirectorNIRules = mblnApplyDirectorNIRules
		End Get
		Set(ByVal Value As Boolean)
			mblnApplyDirectorNIRules = Value
		End Set
	End Property
	
	Public Property CumulativeTaxBasis() As Boolean
		Get
			CumulativeTaxBasis = mblnCumulativeTaxBasis
		End Get
		Set(ByVal Value As Boolean)
			mblnCumulativeTaxBasis = Value
		End Set
	End Property
	
	Public Property Director() As Boolean
		Get
			Director = mblnDirector
		End Get
		Set(ByVal Value As Boolean)
			mblnDirector = Value
		End Set
	End Property
	
	Public Property EJTriggeredDuringQualifyingPension() As Boolean
		Get
			EJTriggeredDuringQualifyingPension = mblnEJTriggeredDuringQualifyingPension
		End Get
		Set(ByVal Value As Boolean)
			mblnEJTriggeredDuringQualifyingPension = Value
		End Set
	End Property
	
	Public Property EmpInQualifyingSchemePriorToStaging() As Boolean
		Get
			EmpInQualifyingSchemePriorToStaging = mblnEmpInQualifyingSchemePriorToStaging
		End Get
		Set(ByVal Value As Boolean)
			mblnEmpInQualifyingSchemePriorToStaging = Value
		End Set
	End Property
	
	Public Property ExludedFromAE() As Boolean
		Get
			ExludedFromAE = mblnExludedFromAE
		End Get
		Set(ByVal Value As Boolean)
			mblnExludedFromAE = Value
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
	
	Public Property IrregularPayment() As Boolean
		Get
			IrregularPayment = mblnIrregularPayment
		End Get
		Set(ByVal Value As Boolean)
			mblnIrregularPayment = Value
		End Set
	End Property
	
	Public Property NoPostponement() As Boolean
		Get
			NoPostponement = mblnNoPostponement
		End Get
		Set(ByVal Value As Boolean)
			mblnNoPostponement = Value
		End Set
	End Property
	
	Public Property OldPayrollIDUnknown() As Boolean
		Get
			OldPayrollIDUnknown = mblnOldPayrollIDUnknown
		End Get
		Set(ByVal Value As Boolean)
			mblnOldPayrollIDUnknown = Value
		End Set
	End Property
	
	Public Property PostponementLetterReceived() As Boolean
		Get
			PostponementLetterReceived = mblnPostponementLetterReceived
		End Get
		Set(ByVal Value As Boolean)
			mblnPostponementLetterReceived = Value
		End Set
	End Property
	
	Public Property QPayMode() As Boolean
		Get
			QPayMode = mblnQPayMode
		End Get
		Set(ByVal Value As Boolean)
			mblnQPayMode = Value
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
	
	Public Property StudentLoan() As Boolean
		Get
			StudentLoan = mblnStudentLoan
		End Get
		Set(ByVal Value As Boolean)
			mblnStudentLoan = Value
		End Set
	End Property
	
	Public Property MigrationDone() As Boolean
		Get
			MigrationDone = mblnMigrationDone
		End Get
		Set(ByVal Value As Boolean)
			' MigrationDone is a plain flag. Setting it True has no side effect in this class and
			' does not stop later setter calls.
			mblnMigrationDone = Value
		End Set
	End Property
	
	Public Property Subcontractor() As Boolean
		Get
			Subcontractor = mblnSubcontractor
		End Get
		Set(ByVal Value As Boolean)
			mblnSubcontractor = Value
		End Set
	End Property
	
	Public Property HolsAllowance() As Double
		Get
			HolsAllowance = mdblHolsAllowance
		End Get
		Set(ByVal Value As Double)
			' HolsAllowance and HolsTaken are separate Doubles, and no remaining balance is
			' computed. Either may be fractional, such as 2.5, or negative.
			mdblHolsAllowance = Value
		End Set
	End Property
	
	Public Property HolsTaken() As Double
		Get
			HolsTaken = mdblHolsTaken
		End Get
		Set(ByVal Value As Double)
			mdblHolsTaken = Value
		End Set
	End Property
	
	Public Property P45GP() As Double
		Get
			P45GP = mdblP45GP
		End Get
		Set(ByVal Value As Double)
			mdblP45GP = Value
		End Set
	End Property
	
	Public Property P45Tax() As Double
		Get
			P45Tax = mdblP45Tax
		End Get
		Set(ByVal Value As Double)
			mdblP45Tax = Value
		End Set
	End Property
	
	Public Property PartnershipUTR() As Double
		Get
			PartnershipUTR = mdblPartnershipUTR
		End Get
		Set(ByVal Value As Double)
			mdblPartnershipUTR = Value
		End Set
	End Property
	
	Public Property PayRate() As Double
		Get
			PayRate = mdblPayRate
		End Get
		Set(ByVal Value As Double)
			' PayRate and Salary are both Doubles with no link between them. Setting one leaves
			' the other unchanged, and nothing here chooses between them based on Salaried.
			mdblPayRate = Value
		End Set
	End Property
	
	Public Property QualifyingEarnings() As Double
		Get
			QualifyingEarnings = mdblQualifyingEarnings
		End Get
		Set(ByVal Value As Double)
			' QualifyingEarnings is stored as given, not calculated from PayRate, Salary or
			' StdHours.
			mdblQualifyingEarnings = Value
		End Set
	End Property
	
	Public Property Salary() As Double
		Get
			Salary = mdblSalary
		End Get
		Set(ByVal Value As Double)
			mdblSalary = Value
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
	
	Public Property SubContractorUTR() As Double
		Get
			SubContractorUTR = mdblSubContractorUTR
		End Get
		Set(ByVal Value As Double)
			mdblSubContractorUTR = Value
		End Set
	End Property
	
	Public Property AEEmployeeEligibleDate() As Date
		Get
			AEEmployeeEligibleDate = mdtmAEEmployeeEligibleDate
		End Get
		Set(ByVal Value As Date)
			' Every Date property from here on behaves the same way: it stores the value exactly
			' as passed, time part included, and reads #1/1/0001# until set.
			mdtmAEEmployeeEligibleDate = Value
		End Set
	End Property
	
	Public Property AESchemeJoinDate() As Date
		Get
			AESchemeJoinDate = mdtmAESchemeJoinDate
		End Get
		Set(ByVal Value As Date)
			mdtmAESchemeJoinDate = Value
		End Set
	End Property
	
	Public Property CategorisationDate() As Date
		Get
			CategorisationDate = mdtmCategorisationDate
		End Get
		Set(ByVal Value As Date)
			mdtmCategorisationDate = Value
		End Set
	End Property
	
	Public Property ContractualEnrolment() As Date
		Get
			ContractualEnrolment = mdtmContractualEnrolment
		End Get
		Set(ByVal Value As Date)
			mdtmContractualEnrolment = Value
		End Set
	End Property
	
	Public Property DOB() As Date
		Get
			DOB = mdtmDOB
		End Get
		Set(ByVal Value As Date)
			' No property derives an age from DOB, so any comparison with RetirementAge is done by
			' callers.
			mdtmDOB = Value
		End Set
	End Property
	
	Public Property DateEmpCeasedContribs() As Date
		Get
			DateEmpCeasedContribs = mdtmDateEmpCeasedContribs
		End Get
		Set(ByVal Value As Date)
			mdtmDateEmpCeasedContribs = Value
		End Set
	End Property
	
	Public Property DateEmpLastOptedOut() As Date
		Get
			DateEmpLastOptedOut = mdtmDateEmpLastOptedOut
		End Get
		Set(ByVal Value As Date)
			mdtmDateEmpLastOptedOut = Value
		End Set
	End Property
	
	Public Property DirectorDate() As Date
		Get
			DirectorDate = mdtmDirectorDate
		End Get
		Set(ByVal Value As Date)
			mdtmDirectorDate = Value
		End Set
	End Property
	
	Public Property EJPostponementDate() As Date
		Get
			EJPostponementDate = mdtmEJPostponementDate
		End Get
		Set(ByVal Value As Date)
			mdtmEJPostponementDate = Value
		End Set
	End Property
	
	Public Property EmpPostponementEndDate() As Date
		Get
			EmpPostponementEndDate = mdtmEmpPostponementEndDate
		End Get
		Set(ByVal Value As Date)
			mdtmEmpPostponementEndDate = Value
		End Set
	End Property
	
	Public Property JobholderOptOut() As Date
		Get
			JobholderOptOut = mdtmJobholderOptOut
		End Get
		Set(ByVal Value As Date)
			mdtmJobholderOptOut = Value
		End Set
	End Property
	
	Public Property JoinDate() As Date
		Get
			JoinDate = mdtmJoinDate
		End Get
		Set(ByVal Value As Date)
			mdtmJoinDate = Value
		End Set
	End Property
	
	Public Property LeaveDate() As Date
		Get
			LeaveDate = mdtmLeaveDate
		End Get
		Set(ByVal Value As Date)
			' No ordering is enforced between JoinDate and LeaveDate, so a LeaveDate earlier than
			' JoinDate is stored as given.
			mdtmLeaveDate = Value
		End Set
	End Property
	
	Public Property OptInEnrolment() As Date
		Get
			OptInEnrolment = mdtmOptInEnrolment
		End Get
		Set(ByVal Value As Date)
			mdtmOptInEnrolment = Value
		End Set
	End Property
	
	Public Property PayDate() As Date
		Get
			PayDate = mdtmPayDate
		End Get
		Set(ByVal Value As Date)
			mdtmPayDate = Value
		End Set
	End Property
	
	Public Property WorkerPostponeDate() As Date
		Get
			WorkerPostponeDate = mdtmWorkerPostponeDate
		End Get
		Set(ByVal Value As Date)
			mdtmWorkerPostponeDate = Value
		End Set
	End Property
	
	Public Property AECategory() As Integer
		Get
			AECategory = mlngAECategory
		End Get
		Set(ByVal Value As Integer)
			' The Integer code properties such as AECategory, Gender and MaritalStatus hold raw
			' numbers with no enum type. Any Integer is accepted, and this class has no mapping
			' from numbers to names.
			mlngAECategory = Value
		End Set
	End Property
	
	Public Property BusinessType() As Integer
		Get
			BusinessType = mlngBusinessType
		End Get
		Set(ByVal Value As Integer)
			mlngBusinessType = Value
		End Set
	End Property
	
	Public Property Gender() As Integer
		Get
			Gender = mlngGender
		End Get
		Set(ByVal Value As Integer)
			mlngGender = Value
		End Set
	End Property
	
	Public Property MaritalStatus() As Integer
		Get
			MaritalStatus = mlngMaritalStatus
		End Get
		Set(ByVal Value As Integer)
			mlngMaritalStatus = Value
		End Set
	End Property
	
	Public Property NOWPensionRecordType() As Integer
		Get
			NOWPensionRecordType = mlngNOWPensionRecordType
		End Get
		Set(ByVal Value As Integer)
			mlngNOWPensionRecordType = Value
		End Set
	End Property
	
	Public Property RetirementAge() As Integer
		Get
			RetirementAge = mlngRetirementAge
		End Get
		Set(ByVal Value As Integer)
			mlngRetirementAge = Value
		End Set
	End Property
	
	Public Property TaxTreatment() As Integer
		Get
			TaxTreatment = mlngTaxTreatment
		End Get
		Set(ByVal Value As Integer)
			mlngTaxTreatment = Value
		End Set
	End Property
	
	Public Property WPKEmployee() As Integer
		Get
			WPKEmployee = mlngWPKEmployee
		End Get
		Set(ByVal Value As Integer)
			mlngWPKEmployee = Value
		End Set
	End Property
	
	Public Property enmPortalRowStatus() As Integer
		Get
			' enmPortalRowStatus returns the Integer exactly as stored, with no translation to an
			' enum member.
			enmPortalRowStatus = mlngenmPortalRowStatus
		End Get
		Set(ByVal Value As Integer)
			mlngenmPortalRowStatus = Value
		End Set
	End Property
	
	Public Property Address1() As String
		Get
			Address1 = mstrAddress1
		End Get
		Set(ByVal Value As String)
			' Address fields accept strings of any length, and no column length limit is checked
			' here.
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
	
	Public Property CISCorrelationID() As String
		Get
			CISCorrelationID = mstrCISCorrelationID
		End Get
		Set(ByVal Value As String)
			mstrCISCorrelationID = Value
		End Set
	End Property
	
	Public Property CISError() As String
		Get
			CISError = mstrCISError
		End Get
		Set(ByVal Value As String)
			mstrCISError = Value
		End Set
	End Property
	
	Public Property CISStatus() As String
		Get
			CISStatus = mstrCISStatus
		End Get
		Set(ByVal Value As String)
			mstrCISStatus = Value
		End Set
	End Property
	
	Public Property CompanyRegistrationNumber() As String
		Get
			CompanyRegistrationNumber = mstrCompanyRegistrationNumber
		End Get
		Set(ByVal Value As String)
			mstrCompanyRegistrationNumber = Value
		End Set
	End Property
	
	Public Property CurTaxCode() As String
		Get
			CurTaxCode = mstrCurTaxCode
		End Get
		Set(ByVal Value As String)
			mstrCurTaxCode = Value
		End Set
	End Property
	
	Public Property EmailAddress() As String
		Get
			EmailAddress = mstrEmailAddress
		End Get
		Set(ByVal Value As String)
			mstrEmailAddress = Value
		End Set
	End Property
	
	Public Property ForeignCountry() As String
		Get
			ForeignCountry = mstrForeignCountry
		End Get
		Set(ByVal Value As String)
			mstrForeignCountry = Value
		End Set
	End Property
	
	Public Property Forenames() As String
		Get
			Forenames = mstrForenames
		End Get
		Set(ByVal Value As String)
			mstrForenames = Value
		End Set
	End Property
	
	Public Property HRVerificatioNo() As String
		Get
			HRVerificatioNo = mstrHRVerificatioNo
		End Get
		Set(ByVal Value As String)
			' Property names must be used exactly as declared, here HRVerificatioNo. With Option
			' Strict Off, a late-bound call through an Object variable that uses any other name
			' compiles and fails only when it runs.
			mstrHRVerificatioNo = Value
		End Set
	End Property
	
	Public Property IRPRNumber() As String
		Get
			IRPRNumber = mstrIRPRNumber
		End Get
		Set(ByVal Value As String)
			mstrIRPRNumber = Value
		End Set
	End Property
	
	Public Property NINumber() As String
		Get
			NINumber = mstrNINumber
		End Get
		Set(ByVal Value As String)
			mstrNINumber = Value
		End Set
	End Property
	
	Public Property NormalHoursWorked() As String
		Get
			NormalHoursWorked = mstrNormalHoursWorked
		End Get
		Set(ByVal Value As String)
			' Because NormalHoursWorked is a String, it accepts any text, including values that
			' are not numbers.
			mstrNormalHoursWorked = Value
		End Set
	End Property
	
	Public Property OptoutRef() As String
		Get
			OptoutRef = mstrOptoutRef
		End Get
		Set(ByVal Value As String)
			mstrOptoutRef = Value
		End Set
	End Property
	
	Public Property PartnershipName() As String
		Get
			PartnershipName = mstrPartnershipName
		End Get
		Set(ByVal Value As String)
			mstrPartnershipName = Value
		End Set
	End Property
	
	Public Property PassportNo() As String
		Get
			PassportNo = mstrPassportNo
		End Get
		Set(ByVal Value As String)
			mstrPassportNo = Value
		End Set
	End Property
	
	Public Property PhoneNumber() As String
		Get
			PhoneNumber = mstrPhoneNumber
		End Get
		Set(ByVal Value As String)
			mstrPhoneNumber = Value
		End Set
	End Property
	
	Public Property PhoneNumber2() As String
		Get
			PhoneNumber2 = mstrPhoneNumber2
		End Get
		Set(ByVal Value As String)
			mstrPhoneNumber2 = Value
		End Set
	End Property
	
	Public Property Postcode() As String
		Get
			Postcode = mstrPostcode
		End Get
		Set(ByVal Value As String)
			mstrPostcode = Value
		End Set
	End Property
	
	Public Property StaffNo() As String
		Get
			StaffNo = mstrStaffNo
		End Get
		Set(ByVal Value As String)
			mstrStaffNo = Value
		End Set
	End Property
	
	Public Property SubcontractorVerificationNumber() As String
		Get
			SubcontractorVerificationNumber = mstrSubcontractorVerificationNumber
		End Get
		Set(ByVal Value As String)
			mstrSubcontractorVerificationNumber = Value
		End Set
	End Property
	
	Public Property Surname() As String
		Get
			Surname = mstrSurname
		End Get
		Set(ByVal Value As String)
			mstrSurname = Value
		End Set
	End Property
	
	Public Property TradingName() As String
		Get
			TradingName = mstrTradingName
		End Get
		Set(ByVal Value As String)
			mstrTradingName = Value
		End Set
	End Property
	
	Public Property VATNumber() As String
		Get
			VATNumber = mstrVATNumber
		End Get
		Set(ByVal Value As String)
			mstrVATNumber = Value
		End Set
	End Property
	
	Public Property BFHolidayCreditsAccrued() As Double
		Get
			BFHolidayCreditsAccrued = mdblBFHolidayCreditsAccrued
		End Get
		Set(ByVal Value As Double)
			' Brought-forward and carried-forward values are set independently, so changing a BF
			' value never updates the matching CF value.
			mdblBFHolidayCreditsAccrued = Value
		End Set
	End Property
	
	Public Property BFHolidayCreditsAdjustment() As Double
		Get
			BFHolidayCreditsAdjustment = mdblBFHolidayCreditsAdjustment
		End Get
		Set(ByVal Value As Double)
			mdblBFHolidayCreditsAdjustment = Value
		End Set
	End Property
	
	Public Property BFHolidayCreditsTaken() As Double
		Get
			BFHolidayCreditsTaken = mdblBFHolidayCreditsTaken
		End Get
		Set(ByVal Value As Double)
			mdblBFHolidayCreditsTaken = Value
		End Set
	End Property
	
	Public Property CFHolidayCreditsAccrued() As Double
		Get
			CFHolidayCreditsAccrued = mdblCFHolidayCreditsAccrued
		End Get
		Set(ByVal Value As Double)
			mdblCFHolidayCreditsAccrued = Value
		End Set
	End Property
	
	Public Property CFHolidayCreditsAdjustment() As Double
		Get
			CFHolidayCreditsAdjustment = mdblCFHolidayCreditsAdjustment
		End Get
		Set(ByVal Value As Double)
			mdblCFHolidayCreditsAdjustment = Value
		End Set
	End Property
	
	Public Property CFHolidayCreditsTaken() As Double
		Get
			CFHolidayCreditsTaken = mdblCFHolidayCreditsTaken
		End Get
		Set(ByVal Value As Double)
			mdblCFHolidayCreditsTaken = Value
		End Set
	End Property
	
	Public Property CalculationType() As Integer
		Get
			CalculationType = mlngCalculationType
		End Get
		Set(ByVal Value As Integer)
			' CalculationType is independent of ProRataCalculationType, and both are plain
			' Integers.
			mlngCalculationType = Value
		End Set
	End Property
	
	Public Property HolidayGPPer() As Double
		Get
			HolidayGPPer = mdblHolidayGPPer
		End Get
		Set(ByVal Value As Double)
			' HolidayGPPer is a Double with no range check, so a value above 100 or below 0 is
			' stored as given.
			mdblHolidayGPPer = Value
		End Set
	End Property
	
	Public Property UserDefinedFlag1() As Boolean
		Get
			UserDefinedFlag1 = mblnUserDefinedFlag1
		End Get
		Set(ByVal Value As Boolean)
			' The flag setters store True or False with no effect on any other flag.
			mblnUserDefinedFlag1 = Value
		End Set
	End Property
	
	Public Property UserDefinedFlag2() As Boolean
		Get
			UserDefinedFlag2 = mblnUserDefinedFlag2
		End Get
		Set(ByVal Value As Boolean)
			mblnUserDefinedFlag2 = Value
		End Set
	End Property
	
	Public Property UserDefinedFlag3() As Boolean
		Get
			UserDefinedFlag3 = mblnUserDefinedFlag3
		End Get
		Set(ByVal Value As Boolean)
			mblnUserDefinedFlag3 = Value
		End Set
	End Property
	
	Public Property UserDefinedFlag4() As Boolean
		Get
			UserDefinedFlag4 = mblnUserDefinedFlag4
		End Get
		Set(ByVal Value As Boolean)
			mblnUserDefinedFlag4 = Value
		End Set
	End Property
	
	Public Property UserDefinedFlag5() As Boolean
		Get
			UserDefinedFlag5 = mblnUserDefinedFlag5
		End Get
		Set(ByVal Value As Boolean)
			' The class declares no constructor, so Visual Basic supplies a parameterless one, and
			' every field starts at the default value given for its type above.
			mblnUserDefinedFlag5 = Value
		End Set
	End Property
End Class
