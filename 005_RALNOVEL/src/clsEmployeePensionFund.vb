Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one EmployeePensionFund row (table tblEmployeePensionFund):
''' the columns that the migration utility reads, each named as the column without its type
''' prefix, as clsQTACBL fills them. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsEmployeePensionFund_NET.clsEmployeePensionFund")> Public Class clsEmployeePensionFund
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsEmployeePensionFund"
	
	'Properties
	Private mlngPKEmployeePensionFund As Integer
	Private mlngFKAEGroup As Integer
	Private mlngFKEmployee As Integer
	Private mlngFKLUPensionSchemeType As Integer
	Private mlngFKPaymentSource As Integer
	Private mlngFKPensionFund As Integer
	Private mblnAEPension As Boolean
	Private mblnLimits As Boolean
	Private mdtmPensionEndDate As Date
	
	Public Property PKEmployeePensionFund() As Integer
		Get
			PKEmployeePensionFund = mlngPKEmployeePensionFund
		End Get
		Set(ByVal Value As Integer)
			mlngPKEmployeePensionFund = Value
		End Set
	End Property
	
	Public Property FKAEGroup() As Integer
		Get
			FKAEGroup = mlngFKAEGroup
		End Get
		Set(ByVal Value As Integer)
			mlngFKAEGroup = Value
		End Set
	End Property
	
	Public Property FKEmployee() As Integer
		Get
			FKEmployee = mlngFKEmployee
		End Get
		Set(ByVal Value As Integer)
			mlngFKEmployee = Value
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
	
	Public Property FKPaymentSource() As Integer
		Get
			FKPaymentSource = mlngFKPaymentSource
		End Get
		Set(ByVal Value As Integer)
			mlngFKPaymentSource = Value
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
	
	Public Property AEPension() As Boolean
		Get
			AEPension = mblnAEPension
		End Get
		Set(ByVal Value As Boolean)
			mblnAEPension = Value
		End Set
	End Property
	
	Public Property Limits() As Boolean
		Get
			Limits = mblnLimits
		End Get
		Set(ByVal Value As Boolean)
			mblnLimits = Value
		End Set
	End Property
	
	Public Property PensionEndDate() As Date
		Get
			PensionEndDate = mdtmPensionEndDate
		End Get
		Set(ByVal Value As Date)
			mdtmPensionEndDate = Value
		End Set
	End Property
End Class
