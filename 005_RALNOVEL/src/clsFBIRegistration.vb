Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one FBIRegistration row (table tblFBIRegistration):
''' the columns that the migration utility reads, each named as the column without its type
''' prefix, as clsQTACBL fills them. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsFBIRegistration_NET.clsFBIRegistration")> Public Class clsFBIRegistration
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsFBIRegistration"
	
	'Properties
	Private mlngPKFBIRegistration As Integer
	Private mlngFKContact As Integer
	
	Public Property PKFBIRegistration() As Integer
		Get
			PKFBIRegistration = mlngPKFBIRegistration
		End Get
		Set(ByVal Value As Integer)
			mlngPKFBIRegistration = Value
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
End Class
