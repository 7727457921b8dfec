Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one DefaultCompany row (table tblDefaultCompany):
''' every column of the table, each named as the column without its type prefix, as clsQTACBL
''' fills them. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsDefaultCompany_NET.clsDefaultCompany")> Public Class clsDefaultCompany
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsDefaultCompany"
	
	'Properties
	Private mlngPKDefaultCompany As Integer
	''' <summary>
	''' The Boolean fields from here to mblnServicePayments start as False, so an instance that was
	''' never filled reports every flag as off rather than unknown.
	''' </summary>
	Private mblnEmpOutOfUK As Boolean
	Private mblnEmpPaidtoThirdParty As Boolean
	Private mblnExpensesorBenefits As Boolean
	Private mblnFreeOfTaxPayments As Boolean
	''' <summary>
	''' Held as text rather than a number, so whatever value is assigned passes through unchanged;
	''' it stays Nothing until the setter runs.
	''' </summary>
	Private mstrNormalHoursWorked As String
	Private mblnP11DDue As Boolean
	Private mblnServicePayments As Boolean
	''' <summary>
	''' The FK-prefixed fields hold Integer keys that start at 0; no setter here checks that a key
	''' matches any row, so 0 is the only sign that a value was never assigned.
	''' </summary>
	Private mlngFKBankAccount As Integer
	Private mlngFKContact As Integer
	Private mlngFKLUBACSFileFormat As Integer
	Private mlngFKLUCHAPSFileFormat As Integer
	Private mlngFKLUNICode As Integer
	Private mlngFKLUPayFrequency As Integer
	Private mlngFKLUPaymentMethod As Integer
	Private mlngFKLUPensionSchemeType As Integer
	Private mlngFKPayslipReport As Integer
	Private mlngFKSection As Integer
	Private mlngFKTaxDistrict As Integer
	''' <summary>
	''' Eight Date fields, a pay-period-end date and a payslip date for each of the weekly,
	''' two-weekly, four-weekly and monthly cycles; unset, each holds Date.MinValue (1 January of
	''' year 1), and nothing here requires the payslip date to follow the period end.
	''' </summary>
	Private mdtmFirstFourWeeklyPayPeriodEndDate As Date
	Private mdtmFirstFourWeeklyPayslipDate As Date
	Private mdtmFirstMonthlyPayPeriodEndDate As Date
	Private mdtmFirstMonthlyPayslipDate As Date
	Private mdtmFirstTwoWeeklyPayPeriodEndDate As Date
	Private mdtmFirstTwoWeeklyPayslipDate As Date
	Private mdtmFirstWeeklyPayPeriodEndDate As Date
	Private mdtmFirstWeeklyPayslipDate As Date
	
	''' <summary>
	''' Each property below only reads or replaces its matching private field, returning the stored
	''' value as is and overwriting it with no range check.
	''' </summary>
	Public Property PKDefaultCompany() As Integer
		Get
			PKDefaultCompany = mlngPKDefaultCompany
		End Get
		Set(ByVal Value As Integer)
			mlngPKDefaultCompany = Value
		End Set
	End Property
	
	Public Property EmpOutOfUK() As Boolean
		Get
			EmpOutOfUK = mblnEmpOutOfUK
		End Get
		Set(ByVal Value As Boolean)
			mblnEmpOutOfUK = Value
		End Set
	End Property
	
	Public Property EmpPaidtoThirdParty() As Boolean
		Get
			EmpPaidtoThirdParty = mblnEmpPaidtoThirdParty
		End Get
		Set(ByVal Value As Boolean)
			mblnEmpPaidtoThirdParty = Value
		End Set
	End Property
	
	Public Property ExpensesorBenefits() As Boolean
		Get
			ExpensesorBenefits = mblnExpensesorBenefits
		End Get
		Set(ByVal Value As Boolean)
			mblnExpensesorBenefits = Value
		End Set
	End Property
	
	Public Property FreeOfTaxPayments() As Boolean
		Get
			FreeOfTaxPayments = mblnFreeOfTaxPayments
		End Get
		Set(ByVal Value As Boolean)
			mblnFreeOfTaxPayments = Value
		End Set
	End Property
	
	''' <summary>
	''' A caller that needs the hours as a number must convert this string itself, and should allow
	''' for Nothing or text that does not parse.
	''' </summary>
	Public Property NormalHoursWorked() As String
		Get
			NormalHoursWorked = mstrNormalHoursWorked
		End Get
		Set(ByVal Value As String)
			mstrNormalHoursWorked = Value
		End Set
	End Property
	
	Public Property P11DDue() As Boolean
		Get
			P11DDue = mblnP11DDue
		End Get
		Set(ByVal Value As Boolean)
			mblnP11DDue = Value
		End Set
	End Property
	
	Public Property ServicePayments() As Boolean
		Get
			ServicePayments = mblnServicePayments
		End Get
		Set(ByVal Value As Boolean)
			mblnServicePayments = Value
		End Set
	End Property
	
	''' <summary>
	''' A negative or arbitrary key is accepted; any check for a matching row has to happen in the
	''' code that saves or reads the record.
	''' </summary>
	Public Property FKBankAccount() As Integer
		Get
			FKBankAccount = mlngFKBankAccount
		End Get
		Set(ByVal Value As Integer)
			mlngFKBankAccount = Value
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
	
	Public Property FKLUBACSFileFormat() As Integer
		Get
			FKLUBACSFileFormat = mlngFKLUBACSFileFormat
		End Get
		Set(ByVal Value As Integer)
			mlngFKLUBACSFileFormat = Value
		End Set
	End Property
	
	Public Property FKLUCHAPSFileFormat() As Integer
		Get
			FKLUCHAPSFileFormat = mlngFKLUCHAPSFileFormat
		End Get
		Set(ByVal Value As Integer)
			mlngFKLUCHAPSFileFormat = Value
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
	
	Public Property FKLUPensionSchemeType() As Integer
		Get
			FKLUPensionSchemeType = mlngFKLUPensionSchemeType
		End Get
		Set(ByVal Value As Integer)
			mlngFKLUPensionSchemeType = Value
		End Set
	End Property
	
	Public Property FKPayslipReport() As Integer
		Get
			FKPayslipReport = mlngFKPayslipReport
		End Get
		Set(ByVal Value As Integer)
			mlngFKPayslipReport = Value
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
	
	Public Property FKTaxDistrict() As Integer
		Get
			FKTaxDistrict = mlngFKTaxDistrict
		End Get
		Set(ByVal Value As Integer)
			mlngFKTaxDistrict = Value
		End Set
	End Property
	
	''' <summary>
	''' Setting this end date does not touch FirstFourWeeklyPayslipDate; the two must be assigned
	''' separately to stay consistent.
	''' </summary>
	Public Property FirstFourWeeklyPayPeriodEndDate() As Date
		Get
			FirstFourWeeklyPayPeriodEndDate = mdtmFirstFourWeeklyPayPeriodEndDate
		End Get
		Set(ByVal Value As Date)
			mdtmFirstFourWeeklyPayPeriodEndDate = Value
		End Set
	End Property
	
	Public Property FirstFourWeeklyPayslipDate() As Date
		Get
			FirstFourWeeklyPayslipDate = mdtmFirstFourWeeklyPayslipDate
		End Get
		Set(ByVal Value As Date)
			mdtmFirstFourWeeklyPayslipDate = Value
		End Set
	End Property
	
	''' <summary>
	''' Comparing this against Date.MinValue is how a caller can tell that the monthly end date was
	''' never filled.
	''' </summary>
	Public Property FirstMonthlyPayPeriodEndDate() As Date
		Get
			FirstMonthlyPayPeriodEndDate = mdtmFirstMonthlyPayPeriodEndDate
		End Get
		Set(ByVal Value As Date)
			mdtmFirstMonthlyPayPeriodEndDate = Value
		End Set
	End Property
	
	Public Property FirstMonthlyPayslipDate() As Date
		Get
			FirstMonthlyPayslipDate = mdtmFirstMonthlyPayslipDate
		End Get
		Set(ByVal Value As Date)
			mdtmFirstMonthlyPayslipDate = Value
		End Set
	End Property
	
	''' <summary>
	''' Same pattern as the other cycles: independent of FirstTwoWeeklyPayslipDate and defaulting to
	''' Date.MinValue.
	''' </summary>
	Public Property FirstTwoWeeklyPayPeriodEndDate() As Date
		Get
			FirstTwoWeeklyPayPeriodEndDate = mdtmFirstTwoWeeklyPayPeriodEndDate
		End Get
		Set(ByVal Value As Date)
			mdtmFirstTwoWeeklyPayPeriodEndDate = Value
		End Set
	End Property
	
	Public Property FirstTwoWeeklyPayslipDate() As Date
		Get
			FirstTwoWeeklyPayslipDate = mdtmFirstTwoWeeklyPayslipDate
		End Get
		Set(ByVal Value As Date)
			mdtmFirstTwoWeeklyPayslipDate = Value
		End Set
	End Property
	
	''' <summary>
	''' The class has no method that derives one date from another, so both weekly dates come only
	''' from what the caller assigns.
	''' </summary>
	Public Property FirstWeeklyPayPeriodEndDate() As Date
		Get
			FirstWeeklyPayPeriodEndDate = mdtmFirstWeeklyPayPeriodEndDate
		End Get
		Set(ByVal Value As Date)
			mdtmFirstWeeklyPayPeriodEndDate = Value
		End Set
	End Property
	
	''' <summary>
	''' Last property of the class; a new column would need its own field and a matching Property
	''' block in the same read-and-replace form.
	''' </summary>
	Public Property FirstWeeklyPayslipDate() As Date
		Get
			FirstWeeklyPayslipDate = mdtmFirstWeeklyPayslipDate
		End Get
		Set(ByVal Value As Date)
			mdtmFirstWeeklyPayslipDate = Value
		End Set
	End Property
End Class
