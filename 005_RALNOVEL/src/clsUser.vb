Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one User row (table tblUser):
''' the columns that the migration utility reads, each named as the column without its type
''' prefix, as clsQTACBL fills them. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsUser_NET.clsUser")> Public Class clsUser
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsUser"
	
	'Properties
	Private mlngPKUser As Integer
	Private mblnHideXMLMsg As Boolean
	Private mblnRTIUIEnabled As Boolean
	Private mblnSupervisor As Boolean
	Private mstrUserName As String
	
	Public Property PKUser() As Integer
		Get
			PKUser = mlngPKUser
		End Get
		Set(ByVal Value As Integer)
			mlngPKUser = Value
		End Set
	End Property
	
	Public Property HideXMLMsg() As Boolean
		Get
			HideXMLMsg = mblnHideXMLMsg
		End Get
		Set(ByVal Value As Boolean)
			mblnHideXMLMsg = Value
		End Set
	End Property
	
	Public Property RTIUIEnabled() As Boolean
		Get
			RTIUIEnabled = mblnRTIUIEnabled
		End Get
		Set(ByVal Value As Boolean)
			mblnRTIUIEnabled = Value
		End Set
	End Property
	
	Public Property Supervisor() As Boolean
		Get
			Supervisor = mblnSupervisor
		End Get
		Set(ByVal Value As Boolean)
			mblnSupervisor = Value
		End Set
	End Property
	
	Public Property UserName() As String
		Get
			UserName = mstrUserName
		End Get
		Set(ByVal Value As String)
			mstrUserName = Value
		End Set
	End Property
End Class
