Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one BankAccount row (table tblBankAccount):
''' every column of the table, each named as the column without its type prefix, as clsQTACBL
''' fills them. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsBankAccount_NET.clsBankAccount")> Public Class clsBankAccount
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsBankAccount"
	
	'Properties
	Private mlngPKBankAccount As Integer
	Private mlngFKLUBank As Integer
	Private mstrBankAccountName As String
	Private mstrBankAccountNo As String
	Private mblnBlank As Boolean
	
	Public Property PKBankAccount() As Integer
		Get
			PKBankAccount = mlngPKBankAccount
		End Get
		Set(ByVal Value As Integer)
			mlngPKBankAccount = Value
		End Set
	End Property
	
	Public Property FKLUBank() As Integer
		Get
			FKLUBank = mlngFKLUBank
		End Get
		Set(ByVal Value As Integer)
			mlngFKLUBank = Value
		End Set
	End Property
	
	Public Property BankAccountName() As String
		Get
			BankAccountName = mstrBankAccountName
		End Get
		Set(ByVal Value As String)
			mstrBankAccountName = Value
		End Set
	End Property
	
	Public Property BankAccountNo() As String
		Get
			BankAccountNo = mstrBankAccountNo
		End Get
		Set(ByVal Value As String)
			mstrBankAccountNo = Value
		End Set
	End Property
	
	Public Property Blank() As Boolean
		Get
			Blank = mblnBlank
		End Get
		Set(ByVal Value As Boolean)
			mblnBlank = Value
		End Set
	End Property
End Class
