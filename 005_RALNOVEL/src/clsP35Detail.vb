Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one P35Detail row (table tblP35Detail):
''' the columns that the migration utility reads, each named as the column without its type
''' prefix, as clsQTACBL fills them. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsP35Detail_NET.clsP35Detail")> Public Class clsP35Detail
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsP35Detail"
	
	'Properties
	Private mlngPKP35Detail As Integer
	''' <summary>
	''' Each Boolean field starts False until a setter runs, so a record that was never filled reads
	''' as all flags off. This field and mblnEmpOutOfUK are stored separately, and nothing here
	''' keeps them consistent.
	''' </summary>
	Private mblnEmpOutOfUKIsInc As Boolean
	Private mblnEmpPaidtoThirdPartyIsInc As Boolean
	Private mblnFormForEveryone As Boolean
	''' <summary>
	''' Declared as Integer, so it holds 32-bit values from -2147483648 to 2147483647. No lower
	''' bound is enforced, so a zero or negative count is kept as given.
	''' </summary>
	Private mlngNoParts As Integer
	Private mblnP14Enclosed As Boolean
	Private mblnServicePaymentsIsInc As Boolean
	''' <summary>
	''' Holds the company key as a bare number. Nothing here checks that such a company exists, and
	''' an unset record reports 0.
	''' </summary>
	Private mlngFKCompany As Integer
	Private mblnEmpOutOfUK As Boolean
	Private mblnEmpPaidtoThirdParty As Boolean
	Private mblnExpensesorBenefits As Boolean
	Private mblnFreeOfTaxPayments As Boolean
	Private mblnP11DDue As Boolean
	Private mblnServicePayments As Boolean
	
	Public Property PKP35Detail() As Integer
		Get
			PKP35Detail = mlngPKP35Detail
		End Get
		Set(ByVal Value As Integer)
			mlngPKP35Detail = Value
		End Set
	End Property
	
	''' <summary>
	''' The getter returns the backing field as stored and the setter overwrites it without checks;
	''' every property below follows the same pass-through shape.
	''' </summary>
	Public Property EmpOutOfUKIsInc() As Boolean
		Get
			EmpOutOfUKIsInc = mblnEmpOutOfUKIsInc
		End Get
		Set(ByVal Value As Boolean)
			mblnEmpOutOfUKIsInc = Value
		End Set
	End Property
	
	Public Property EmpPaidtoThirdPartyIsInc() As Boolean
		Get
			EmpPaidtoThirdPartyIsInc = mblnEmpPaidtoThirdPartyIsInc
		End Get
		Set(ByVal Value As Boolean)
			mblnEmpPaidtoThirdPartyIsInc = Value
		End Set
	End Property
	
	Public Property FormForEveryone() As Boolean
		Get
			FormForEveryone = mblnFormForEveryone
		End Get
		Set(ByVal Value As Boolean)
			mblnFormForEveryone = Value
		End Set
	End Property
	
	''' <summary>
	''' Under Option Strict Off a caller may assign a String such as "3", which converts to 3 on the
	''' way in; "three" raises InvalidCastException before the field changes.
	''' </summary>
	Public Property NoParts() As Integer
		Get
			NoParts = mlngNoParts
		End Get
		Set(ByVal Value As Integer)
			mlngNoParts = Value
		End Set
	End Property
	
	Public Property P14Enclosed() As Boolean
		Get
			P14Enclosed = mblnP14Enclosed
		End Get
		Set(ByVal Value As Boolean)
			mblnP14Enclosed = Value
		End Set
	End Property
	
	Public Property ServicePaymentsIsInc() As Boolean
		Get
			ServicePaymentsIsInc = mblnServicePaymentsIsInc
		End Get
		Set(ByVal Value As Boolean)
			mblnServicePaymentsIsInc = Value
		End Set
	End Property
	
	Public Property FKCompany() As Integer
		Get
			FKCompany = mlngFKCompany
		End Get
		Set(ByVal Value As Integer)
			mlngFKCompany = Value
		End Set
	End Property
	
	''' <summary>
	''' Independent of EmpOutOfUKIsInc: setting this flag to True leaves that one unchanged, and the
	''' reverse holds too.
	''' </summary>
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
End Class
