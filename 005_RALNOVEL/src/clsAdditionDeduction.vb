Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one AdditionDeduction row (table tblAdditionDeduction):
''' the columns that the migration utility reads, each named as the column without its type
''' prefix, as clsQTACBL fills them. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsAdditionDeduction_NET.clsAdditionDeduction")> Public Class clsAdditionDeduction
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsAdditionDeduction"
	
	'Properties
	Private mlngPKAdditionDeduction As Integer
	Private mlngFKCompany As Integer
	Private mlngFKDepartment As Integer
	Private mlngFKGeneralLedger As Integer
	Private mblnAddition As Boolean
	Private mblnBACSDeduction As Boolean
	Private mstrDescription As String
	
	Public Property PKAdditionDeduction() As Integer
		Get
			PKAdditionDeduction = mlngPKAdditionDeduction
		End Get
		Set(ByVal Value As Integer)
			mlngPKAdditionDeduction = Value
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
	
	Public Property FKDepartment() As Integer
		Get
			FKDepartment = mlngFKDepartment
		End Get
		Set(ByVal Value As Integer)
			mlngFKDepartment = Value
		End Set
	End Property
	
	Public Property FKGeneralLedger() As Integer
		Get
			FKGeneralLedger = mlngFKGeneralLedger
		End Get
		Set(ByVal Value As Integer)
			mlngFKGeneralLedger = Value
		End Set
	End Property
	
	Public Property Addition() As Boolean
		Get
			Addition = mblnAddition
		End Get
		Set(ByVal Value As Boolean)
			mblnAddition = Value
		End Set
	End Property
	
	Public Property BACSDeduction() As Boolean
		Get
			BACSDeduction = mblnBACSDeduction
		End Get
		Set(ByVal Value As Boolean)
			mblnBACSDeduction = Value
		End Set
	End Property
	
	Public Property Description() As String
		Get
			Description = mstrDescription
		End Get
		Set(ByVal Value As String)
			mstrDescription = Value
		End Set
	End Property
End Class
