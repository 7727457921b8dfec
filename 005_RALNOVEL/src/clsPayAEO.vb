Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one PayAEO row (table tblPayAEO):
''' the columns that the migration utility reads, each named as the column without its type
''' prefix, as clsQTACBL fills them. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsPayAEO_NET.clsPayAEO")> Public Class clsPayAEO
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsPayAEO"
	
	'Properties
	Private mlngPKPayAEO As Integer
	Private mdblBFLoanAmount As Double
	Private mdblBFLoanDeduction As Double
	Private mdblCFDeficitAmount As Double
	Private mdblCFPERAmount As Double
	
	Public Property PKPayAEO() As Integer
		Get
			PKPayAEO = mlngPKPayAEO
		End Get
		Set(ByVal Value As Integer)
			mlngPKPayAEO = Value
		End Set
	End Property
	
	Public Property BFLoanAmount() As Double
		Get
			BFLoanAmount = mdblBFLoanAmount
		End Get
		Set(ByVal Value As Double)
			mdblBFLoanAmount = Value
		End Set
	End Property
	
	Public Property BFLoanDeduction() As Double
		Get
			BFLoanDeduction = mdblBFLoanDeduction
		End Get
		Set(ByVal Value As Double)
			mdblBFLoanDeduction = Value
		End Set
	End Property
	
	Public Property CFDeficitAmount() As Double
		Get
			CFDeficitAmount = mdblCFDeficitAmount
		End Get
		Set(ByVal Value As Double)
			mdblCFDeficitAmount = Value
		End Set
	End Property
	
	Public Property CFPERAmount() As Double
		Get
			CFPERAmount = mdblCFPERAmount
		End Get
		Set(ByVal Value As Double)
			mdblCFPERAmount = Value
		End Set
	End Property
End Class
