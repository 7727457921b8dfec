Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one Contact row (table tblContact):
''' the columns that the migration utility reads, each named as the column without its type
''' prefix, as clsQTACBL fills them. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsContact_NET.clsContact")> Public Class clsContact
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsContact"
	
	'Properties
	Private mlngPKContact As Integer
	Private mstrEmail As String
	Private mstrFaxNumber As String
	Private mstrForename As String
	Private mstrSurname As String
	Private mstrTelephoneNumber As String
	Private mlngFKLUTitle As Integer
	
	Public Property PKContact() As Integer
		Get
			PKContact = mlngPKContact
		End Get
		Set(ByVal Value As Integer)
			mlngPKContact = Value
		End Set
	End Property
	
	Public Property Email() As String
		Get
			Email = mstrEmail
		End Get
		Set(ByVal Value As String)
			mstrEmail = Value
		End Set
	End Property
	
	Public Property FaxNumber() As String
		Get
			FaxNumber = mstrFaxNumber
		End Get
		Set(ByVal Value As String)
			mstrFaxNumber = Value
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
	
	Public Property TelephoneNumber() As String
		Get
			TelephoneNumber = mstrTelephoneNumber
		End Get
		Set(ByVal Value As String)
			mstrTelephoneNumber = Value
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
End Class
