Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one PayAdditionDeduction row (table tblPayAdditionDeduction): one property per column, named as the
''' column without its type prefix, as clsQTACBL fills it. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsPayAdditionDeduction_NET.clsPayAdditionDeduction")> Public Class clsPayAdditionDeduction
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsPayAdditionDeduction"
	
	'Properties
	Private mlngPKPayAdditionDeduction As Integer
	Private mlngFKAdditionDeduction As Integer
	Private mlngFKBankAccount As Integer
	Private mlngFKBillingRate As Integer
	Private mlngFKCustomer As Integer
	Private mlngFKDepartment As Integer
	Private mlngFKGeneralLedger As Integer
	Private mlngFKLUPaymentMethod As Integer
	Private mlngFKPay As Integer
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
	
	Public Property FKGeneralLedger() As Integer
		Get
			FKGeneralLedger = mlngFKGeneralLedger
		End Get
		Set(ByVal Value As Integer)
			mlngFKGeneralLedger = Value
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
	
	Public Property FKPay() As Integer
		Get
			FKPay = mlngFKPay
		End Get
		Set(ByVal Value As Integer)
			mlngFKPay = Value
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
