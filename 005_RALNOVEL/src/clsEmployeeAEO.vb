Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one EmployeeAEO row (table tblEmployeeAEO):
''' the columns that the migration utility reads, each named as the column without its type
''' prefix, as clsQTACBL fills them. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsEmployeeAEO_NET.clsEmployeeAEO")> Public Class clsEmployeeAEO
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsEmployeeAEO"
	
	'Properties
	Private mlngPKEmployeeAEO As Integer
	''' <summary>
	''' Strings start as Nothing, not an empty string, until a setter runs, so calling string
	''' methods on AEOReferenceNumber or AOEIssuingBodyReference before they are set meets a null
	''' reference.
	''' </summary>
	Private mstrAEOReferenceNumber As String
	Private mstrAOEIssuingBodyReference As String
	Private mdblLoanAmount As Double
	Private mdblLoanDeduction As Double
	''' <summary>
	''' A Date field that is never set keeps Date.MinValue, midnight on 1 January of year 1. Setting
	''' RBStartDate to Nothing also yields that value, so callers cannot tell an absent date from
	''' that one.
	''' </summary>
	Private mdtmRBStartDate As Date
	''' <summary>
	''' The foreign-key integers start at 0 and accept any Integer, including negatives. Nothing
	''' here checks that FKEmployee or FKLUAEO point at an existing row.
	''' </summary>
	Private mlngFKEmployee As Integer
	Private mlngFKLUAEO As Integer
	Private mdblBFLoanAmount As Double
	Private mdblBFLoanDeduction As Double
	''' <summary>
	''' PaymentsFinished is independent of the loan amounts: it stays False until set, even when
	''' LoanAmount and BFLoanAmount are 0.
	''' </summary>
	Private mblnPaymentsFinished As Boolean
	Private mdblProtectedEarnings As Double
	Private mdblValue As Double
	
	Public Property PKEmployeeAEO() As Integer
		Get
			PKEmployeeAEO = mlngPKEmployeeAEO
		End Get
		Set(ByVal Value As Integer)
			mlngPKEmployeeAEO = Value
		End Set
	End Property
	
	Public Property AEOReferenceNumber() As String
		Get
			AEOReferenceNumber = mstrAEOReferenceNumber
		End Get
		Set(ByVal Value As String)
			mstrAEOReferenceNumber = Value
		End Set
	End Property
	
	Public Property AOEIssuingBodyReference() As String
		Get
			AOEIssuingBodyReference = mstrAOEIssuingBodyReference
		End Get
		Set(ByVal Value As String)
			mstrAOEIssuingBodyReference = Value
		End Set
	End Property
	
	Public Property LoanAmount() As Double
		Get
			LoanAmount = mdblLoanAmount
		End Get
		Set(ByVal Value As Double)
			mdblLoanAmount = Value
		End Set
	End Property
	
	Public Property LoanDeduction() As Double
		Get
			LoanDeduction = mdblLoanDeduction
		End Get
		Set(ByVal Value As Double)
			mdblLoanDeduction = Value
		End Set
	End Property
	
	Public Property RBStartDate() As Date
		Get
			RBStartDate = mdtmRBStartDate
		End Get
		Set(ByVal Value As Date)
			mdtmRBStartDate = Value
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
	
	Public Property FKLUAEO() As Integer
		Get
			FKLUAEO = mlngFKLUAEO
		End Get
		Set(ByVal Value As Integer)
			mlngFKLUAEO = Value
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
	
	Public Property PaymentsFinished() As Boolean
		Get
			PaymentsFinished = mblnPaymentsFinished
		End Get
		Set(ByVal Value As Boolean)
			mblnPaymentsFinished = Value
		End Set
	End Property
	
	Public Property ProtectedEarnings() As Double
		Get
			ProtectedEarnings = mdblProtectedEarnings
		End Get
		Set(ByVal Value As Double)
			mdblProtectedEarnings = Value
		End Set
	End Property
	
	''' <summary>
	''' Inside the setter the parameter named Value hides the property of the same name, so the
	''' assignment stores the argument. In the getter, Value refers to the property's own return
	''' variable, which the line fills from mdblValue.
	''' </summary>
	Public Property Value() As Double
		Get
			Value = mdblValue
		End Get
		Set(ByVal Value As Double)
			mdblValue = Value
		End Set
	End Property
End Class
