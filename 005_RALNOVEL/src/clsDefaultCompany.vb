Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one DefaultCompany row (table tblDefaultCompany):
''' the columns that the migration utility reads, each named as the column without its type
''' prefix, as clsQTACBL fills them. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsDefaultCompany_NET.clsDefaultCompany")> Public Class clsDefaultCompany
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsDefaultCompany"
	
	'Properties
	Private mlngPKDefaultCompany As Integer
	Private mblnEmpOutOfUK As Boolean
	Private mblnEmpPaidtoThirdParty As Boolean
	Private mblnExpensesorBenefits As Boolean
	Private mblnFreeOfTaxPayments As Boolean
	Private mstrNormalHoursWorked As String
	Private mblnP11DDue As Boolean
	Private mblnServicePayments As Boolean
	Private mlngFKContact As Integer
	Private mlngFKLUBACSFileFormat As Integer
	Private mlngFKLUNICode As Integer
	Private mlngFKLUPayFrequency As Integer
	Private mlngFKLUPaymentMethod As Integer
	Private mlngFKPayslipReport As Integer
	Private mlngFKTaxDistrict As Integer
	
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
	
	Public Property FKPayslipReport() As Integer
		Get
			FKPayslipReport = mlngFKPayslipReport
		End Get
		Set(ByVal Value As Integer)
			mlngFKPayslipReport = Value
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
End Class
