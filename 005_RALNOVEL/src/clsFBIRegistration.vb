Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one FBIRegistration row (table tblFBIRegistration):
''' every column of the table, each named as the column without its type prefix, as clsQTACBL
''' fills them. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsFBIRegistration_NET.clsFBIRegistration")> Public Class clsFBIRegistration
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsFBIRegistration"
	
	'Properties
	Private mlngPKFBIRegistration As Integer
	Private mstrAgentID As String
	Private mstrAuthenicationValue As String
	Private mstrSenderId As String
	Private mlngFKContact As Integer
	Private mlngFKLUSender As Integer
	
	Public Property PKFBIRegistration() As Integer
		Get
			PKFBIRegistration = mlngPKFBIRegistration
		End Get
		Set(ByVal Value As Integer)
			mlngPKFBIRegistration = Value
		End Set
	End Property
	
	Public Property AgentID() As String
		Get
			AgentID = mstrAgentID
		End Get
		Set(ByVal Value As String)
			mstrAgentID = Value
		End Set
	End Property
	
	Public Property AuthenicationValue() As String
		Get
			AuthenicationValue = mstrAuthenicationValue
		End Get
		Set(ByVal Value As String)
			mstrAuthenicationValue = Value
		End Set
	End Property
	
	Public Property SenderId() As String
		Get
			SenderId = mstrSenderId
		End Get
		Set(ByVal Value As String)
			mstrSenderId = Value
		End Set
	End Property
	
	Public Property FKContact() As Integer
		Get
			FKContact = mlngFKContact
		End Get
		Set(ByVal Value As Integer)
			mlngFKContact = Value
		End Set
	End Property
	
	Public Property FKLUSender() As Integer
		Get
			FKLUSender = mlngFKLUSender
		End Get
		Set(ByVal Value As Integer)
			mlngFKLUSender = Value
		End Set
	End Property
End Class
