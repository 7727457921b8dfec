Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one EmployeeAdditionDeduction row (table tblEmployeeAdditionDeduction):
''' the columns that the migration utility reads, each named as the column without its type
''' prefix, as clsQTACBL fills them. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsEmployeeAdditionDeduction_NET.clsEmployeeAdditionDeduction")> Public Class clsEmployeeAdditionDeduction
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsEmployeeAdditionDeduction"
	
	'Properties
	Private mlngPKEmployeeAdditionDeduction As Integer
	''' <summary>
	''' Every foreign-key field here is a plain Integer starting at 0. With Option Strict Off,
	''' callers may assign wider or late-bound values, which Visual Basic converts at run time; a
	''' value outside the Integer range fails with an overflow.
	''' </summary>
	Private mlngFKAdditionDeduction As Integer
	Private mlngFKBankAccount As Integer
	Private mlngFKBillingRate As Integer
	Private mlngFKCustomer As Integer
	Private mlngFKDepartment As Integer
	Private mlngFKEmployee As Integer
	Private mlngFKGeneralLedger As Integer
	Private mlngFKLUPaymentMethod As Integer
	''' <summary>
	''' The brought-forward and current loan pairs are stored side by side with no arithmetic
	''' between them. Changing LoanAmount leaves BFLoanAmount as it was, and nothing keeps
	''' LoanDeduction at or below LoanAmount.
	''' </summary>
	Private mdblBFLoanAmount As Double
	Private mdblBFLoanDeduction As Double
	Private mdblLoanAmount As Double
	Private mdblLoanDeduction As Double
	Private mdblValue As Double
	
	''' <summary>
	''' Getters in this class return by assigning to the property name, the older Visual Basic form
	''' that sets the implicit return variable, so each getter hands back its backing field
	''' unchanged.
	''' </summary>
	Public Property PKEmployeeAdditionDeduction() As Integer
		Get
			PKEmployeeAdditionDeduction = mlngPKEmployeeAdditionDeduction
		End Get
		Set(ByVal Value As Integer)
			mlngPKEmployeeAdditionDeduction = Value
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
	
	Public Property FKBankAccount() As Integer
		Get
			FKBankAccount = mlngFKBankAccount
		End Get
		Set(ByVal Value As Integer)
			mlngFKBankAccount = Value
		End Set
	End Property
	
	Public Property FKBillingRate() As Integer
		Get
			FKBillingRate = mlngFKBillingRate
		End Get
		Set(ByVal Value As Integer)
			mlngFKBillingRate = Value
		End Set
	End Property
	
	Public Property FKCustomer() As Integer
		Get
			FKCustomer = mlngFKCustomer
		End Get
		Set(ByVal Value As Integer)
			mlngFKCustomer = Value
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
	
	Public Property FKEmployee() As Integer
		Get
			FKEmployee = mlngFKEmployee
		End Get
		Set(ByVal Value As Integer)
			mlngFKEmployee = Value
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
	
	''' <summary>
	''' Assigning Nothing to an Integer property such as FKLUPaymentMethod stores 0, so a missing
	''' value and a genuine key of 0 look the same afterwards.
	''' </summary>
	Public Property FKLUPaymentMethod() As Integer
		Get
			FKLUPaymentMethod = mlngFKLUPaymentMethod
		End Get
		Set(ByVal Value As Integer)
			mlngFKLUPaymentMethod = Value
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
	
	''' <summary>
	''' The Set parameter Value shadows this property's name, so mdblValue receives the incoming
	''' argument rather than a recursive read of the property. Any Double is kept as given,
	''' including negatives.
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
