Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one AEContact row (table tblAEContact):
''' the columns that the migration utility reads, each named as the column without its type
''' prefix, as clsQTACBL fills them. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsAEContact_NET.clsAEContact")> Public Class clsAEContact
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsAEContact"
	
	'Properties
	Private mlngPKAEContact As Integer
	Private mlngFKCompany As Integer
	Private mlngFKLUTitle As Integer
	Private mstrForename As String
	Private mstrSurname As String
	
	Public Property PKAEContact() As Integer
		Get
			PKAEContact = mlngPKAEContact
		End Get
		Set(ByVal Value As Integer)
			mlngPKAEContact = Value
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
	
	Public Property FKLUTitle() As Integer
		Get
			FKLUTitle = mlngFKLUTitle
		End Get
		Set(ByVal Value As Integer)
			mlngFKLUTitle = Value
		End Set
	End Property
	
	Public Property Forename() As String
		Get
			Forename = mstrForename
		End Get
		Set(ByVal Value As String)
			mstrForename = Value
		End Set
	End Property
	
	Public Property Surname() As String
		Get
			Surname = mstrSurname
		End Get
		Set(ByVal Value As String)
			mstrSurname = Value
		End Set
	End Property
End Class
