Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one PaymentSource row (table tblPaymentSource):
''' the columns that the migration utility reads, each named as the column without its type
''' prefix, as clsQTACBL fills them. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsPaymentSource_NET.clsPaymentSource")> Public Class clsPaymentSource
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsPaymentSource"
	
	'Properties
	Private mlngPKPaymentSource As Integer
	Private mlngFKCompany As Integer
	Private mstrPaymentSource As String
	
	Public Property PKPaymentSource() As Integer
		Get
			PKPaymentSource = mlngPKPaymentSource
		End Get
		Set(ByVal Value As Integer)
			mlngPKPaymentSource = Value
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
	
	Public Property PaymentSource() As String
		Get
			PaymentSource = mstrPaymentSource
		End Get
		Set(ByVal Value As String)
			mstrPaymentSource = Value
		End Set
	End Property
End Class
