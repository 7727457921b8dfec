Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one LUBank row (table tblLUBank):
''' every column of the table, each named as the column without its type prefix, as clsQTACBL
''' fills them. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsLUBank_NET.clsLUBank")> Public Class clsLUBank
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsLUBank"
	
	'Properties
	Private mlngPKLUBank As Integer
	Private mstrBankSortCode As String
	Private mstrBankName As String
	
	Public Property PKLUBank() As Integer
		Get
			PKLUBank = mlngPKLUBank
		End Get
		Set(ByVal Value As Integer)
			mlngPKLUBank = Value
		End Set
	End Property
	
	Public Property BankSortCode() As String
		Get
			BankSortCode = mstrBankSortCode
		End Get
		Set(ByVal Value As String)
			mstrBankSortCode = Value
		End Set
	End Property
	
	Public Property BankName() As String
		Get
			BankName = mstrBankName
		End Get
		Set(ByVal Value As String)
			mstrBankName = Value
		End Set
	End Property
End Class
