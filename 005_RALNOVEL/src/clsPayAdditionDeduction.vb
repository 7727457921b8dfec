Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one PayAdditionDeduction row (table tblPayAdditionDeduction):
''' the columns that the migration utility reads, each named as the column without its type
''' prefix, as clsQTACBL fills them. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsPayAdditionDeduction_NET.clsPayAdditionDeduction")> Public Class clsPayAdditionDeduction
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsPayAdditionDeduction"
	
	'Properties
	Private mlngPKPayAdditionDeduction As Integer
	Private mlngFKAdditionDeduction As Integer
	Private mdblAmount As Double
	Private mdblNumberOfHours As Double
	Private mblnSalaryExchange As Boolean
	
	Public Property PKPayAdditionDeduction() As Integer
		Get
			PKPayAdditionDeduction = mlngPKPayAdditionDeduction
		End Get
		Set(ByVal Value As Integer)
			mlngPKPayAdditionDeduction = Value
		End Set
	End Property
	
	Public Property FKAdditionDeduction() As Integer
		Get
			FKAdditionDeduction = mlngFKAdditionDeduction
		End Get
		Set(ByVal Value As Integer)
			mlngFKAdditionDeduction = Value
		End Set
	End Property
	
	Public Property Amount() As Double
		Get
			Amount = mdblAmount
		End Get
		Set(ByVal Value As Double)
			mdblAmount = Value
		End Set
	End Property
	
	Public Property NumberOfHours() As Double
		Get
			NumberOfHours = mdblNumberOfHours
		End Get
		Set(ByVal Value As Double)
			mdblNumberOfHours = Value
		End Set
	End Property
	
	Public Property SalaryExchange() As Boolean
		Get
			SalaryExchange = mblnSalaryExchange
		End Get
		Set(ByVal Value As Boolean)
			mblnSalaryExchange = Value
		End Set
	End Property
End Class
