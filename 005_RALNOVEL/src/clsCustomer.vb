Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one Customer row (table tblCustomer):
''' the columns that the migration utility reads, each named as the column without its type
''' prefix, as clsQTACBL fills them. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsCustomer_NET.clsCustomer")> Public Class clsCustomer
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsCustomer"
	
	'Properties
	Private mlngPKCustomer As Integer
	Private mstrCustomerCode As String
	Private mstrCustomerName As String
	
	Public Property PKCustomer() As Integer
		Get
			PKCustomer = mlngPKCustomer
		End Get
		Set(ByVal Value As Integer)
			mlngPKCustomer = Value
		End Set
	End Property
	
	Public Property CustomerCode() As String
		Get
			CustomerCode = mstrCustomerCode
		End Get
		Set(ByVal Value As String)
			mstrCustomerCode = Value
		End Set
	End Property
	
	Public Property CustomerName() As String
		Get
			CustomerName = mstrCustomerName
		End Get
		Set(ByVal Value As String)
			mstrCustomerName = Value
		End Set
	End Property
End Class
