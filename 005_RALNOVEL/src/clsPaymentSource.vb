Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one PaymentSource row (table tblPaymentSource):
''' every column of the table, each named as the column without its type prefix, as clsQTACBL
''' fills them. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsPaymentSource_NET.clsPaymentSource")> Public Class clsPaymentSource
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsPaymentSource"
	
	'Properties
	Private mlngPKPaymentSource As Integer
	Private mlngFKCompany As Integer
	Private mstrPaymentSource As String
	Private mlngWPKPortalPaymentSource As Integer
	Private mlngWFKCompany As Integer
	Private mlngenmPortalStatus As Integer
	Private mstrNESTPaymentSourceReference As String
	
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
	
	Public Property WPKPortalPaymentSource() As Integer
		Get
			WPKPortalPaymentSource = mlngWPKPortalPaymentSource
		End Get
		Set(ByVal Value As Integer)
			mlngWPKPortalPaymentSource = Value
		End Set
	End Property
	
	Public Property WFKCompany() As Integer
		Get
			WFKCompany = mlngWFKCompany
		End Get
		Set(ByVal Value As Integer)
			mlngWFKCompany = Value
		End Set
	End Property
	
	Public Property enmPortalStatus() As Integer
		Get
			enmPortalStatus = mlngenmPortalStatus
		End Get
		Set(ByVal Value As Integer)
			mlngenmPortalStatus = Value
		End Set
	End Property
	
	Public Property NESTPaymentSourceReference() As String
		Get
			NESTPaymentSourceReference = mstrNESTPaymentSourceReference
		End Get
		Set(ByVal Value As String)
			mstrNESTPaymentSourceReference = Value
		End Set
	End Property
End Class
