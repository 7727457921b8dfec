Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one BillingRate row (table tblBillingRate):
''' the columns that the migration utility reads, each named as the column without its type
''' prefix, as clsQTACBL fills them. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsBillingRate_NET.clsBillingRate")> Public Class clsBillingRate
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsBillingRate"
	
	'Properties
	Private mlngPKBillingRate As Integer
	Private mstrRateCode As String
	Private mlngFKCustomer As Integer
	
	Public Property PKBillingRate() As Integer
		Get
			PKBillingRate = mlngPKBillingRate
		End Get
		Set(ByVal Value As Integer)
			mlngPKBillingRate = Value
		End Set
	End Property
	
	Public Property RateCode() As String
		Get
			RateCode = mstrRateCode
		End Get
		Set(ByVal Value As String)
			mstrRateCode = Value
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
End Class
