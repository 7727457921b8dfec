Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one User row (table tblUser):
''' every column of the table, each named as the column without its type prefix, as clsQTACBL
''' fills them. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsUser_NET.clsUser")> Public Class clsUser
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsUser"
	
	'Properties
	Private mlngPKUser As Integer
	''' <summary>
	''' A clsUser made by New starts with every field at its .NET default: False for the flags, 0
	''' for the keys and Nothing for the strings, until something sets them.
	''' </summary>
	Private mblnHideXMLMsg As Boolean
	Private mblnRTIUIEnabled As Boolean
	Private mlngFKCompany As Integer
	''' <summary>
	''' The three FK fields hold keys of rows in other tables; nothing here checks that such a row
	''' exists, and 0 stays in place when no value is set.
	''' </summary>
	Private mlngFKCurrentSection As Integer
	Private mlngFKEmployee As Integer
	Private mblnSupervisor As Boolean
	''' <summary>
	''' The name fields start as Nothing rather than an empty string; VB's = comparison treats the
	''' two alike, but calling a String method such as Trim on an unset name throws.
	''' </summary>
	Private mstrUserName As String
	Private mstrFirstName As String
	Private mstrLastName As String
	''' <summary>
	''' Password keeps whatever text it is given, and the getter hands back that same string
	''' unchanged.
	''' </summary>
	Private mstrPassword As String
	
	''' <summary>
	''' Each getter returns its result by assigning to the property name, which VB treats as the
	''' return value.
	''' </summary>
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
	
	Public Property FKCompany() As Integer
		Get
			FKCompany = mlngFKCompany
		End Get
		Set(ByVal Value As Integer)
			mlngFKCompany = Value
		End Set
	End Property
	
	Public Property FKCurrentSection() As Integer
		Get
			FKCurrentSection = mlngFKCurrentSection
		End Get
		Set(ByVal Value As Integer)
			mlngFKCurrentSection = Value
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
	
	Public Property FirstName() As String
		Get
			FirstName = mstrFirstName
		End Get
		Set(ByVal Value As String)
			mstrFirstName = Value
		End Set
	End Property
	
	Public Property LastName() As String
		Get
			LastName = mstrLastName
		End Get
		Set(ByVal Value As String)
			mstrLastName = Value
		End Set
	End Property
	
	Public Property Password() As String
		Get
			Password = mstrPassword
		End Get
		Set(ByVal Value As String)
			mstrPassword = Value
		End Set
	End Property
End Class
