Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one AEContact row (table tblAEContact):
''' every column of the table, each named as the column without its type prefix, as clsQTACBL
''' fills them. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsAEContact_NET.clsAEContact")> Public Class clsAEContact
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsAEContact"
	
	'Properties
	Private mlngPKAEContact As Integer
	''' <summary>
	''' Integer fields start at 0 and string fields at Nothing, so a getter read before any setter
	''' returns those defaults rather than failing.
	''' </summary>
	Private mlngFKCompany As Integer
	Private mlngFKLUTitle As Integer
	Private mlngContactType As Integer
	Private mlngWPKAEContact As Integer
	Private mlngenmPortalRowStatus As Integer
	Private mstrAddress1 As String
	Private mstrAddress2 As String
	Private mstrAddress3 As String
	Private mstrAddress4 As String
	Private mstrCompanyName As String
	Private mstrCountry As String
	Private mstrEmail As String
	Private mstrForename As String
	Private mstrPostcode As String
	Private mstrSurname As String
	Private mstrTelephoneNumber As String
	
	''' <summary>
	''' Each getter assigns to its own property name, VB's implicit return variable, so it hands
	''' back the backing field exactly as it was last set.
	''' </summary>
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
	
	Public Property ContactType() As Integer
		Get
			ContactType = mlngContactType
		End Get
		Set(ByVal Value As Integer)
			mlngContactType = Value
		End Set
	End Property
	
	Public Property WPKAEContact() As Integer
		Get
			WPKAEContact = mlngWPKAEContact
		End Get
		Set(ByVal Value As Integer)
			mlngWPKAEContact = Value
		End Set
	End Property
	
	''' <summary>
	''' The value is typed Integer rather than an enumeration, so any number is stored and returned
	''' unchanged; nothing here maps it to named statuses.
	''' </summary>
	Public Property enmPortalRowStatus() As Integer
		Get
			enmPortalRowStatus = mlngenmPortalRowStatus
		End Get
		Set(ByVal Value As Integer)
			mlngenmPortalRowStatus = Value
		End Set
	End Property
	
	''' <summary>
	''' The four address lines are independent fields that nothing trims, shifts or joins, so a
	''' blank Address2 next to a filled Address3 stays exactly as set.
	''' </summary>
	Public Property Address1() As String
		Get
			Address1 = mstrAddress1
		End Get
		Set(ByVal Value As String)
			mstrAddress1 = Value
		End Set
	End Property
	
	Public Property Address2() As String
		Get
			Address2 = mstrAddress2
		End Get
		Set(ByVal Value As String)
			mstrAddress2 = Value
		End Set
	End Property
	
	Public Property Address3() As String
		Get
			Address3 = mstrAddress3
		End Get
		Set(ByVal Value As String)
			mstrAddress3 = Value
		End Set
	End Property
	
	Public Property Address4() As String
		Get
			Address4 = mstrAddress4
		End Get
		Set(ByVal Value As String)
			mstrAddress4 = Value
		End Set
	End Property
	
	Public Property CompanyName() As String
		Get
			CompanyName = mstrCompanyName
		End Get
		Set(ByVal Value As String)
			mstrCompanyName = Value
		End Set
	End Property
	
	Public Property Country() As String
		Get
			Country = mstrCountry
		End Get
		Set(ByVal Value As String)
			mstrCountry = Value
		End Set
	End Property
	
	''' <summary>
	''' Nothing passed to a setter is kept as Nothing rather than turned into an empty string, so
	''' code that calls string methods on a getter's result must allow for it.
	''' </summary>
	Public Property Email() As String
		Get
			Email = mstrEmail
		End Get
		Set(ByVal Value As String)
			mstrEmail = Value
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
	
	Public Property Postcode() As String
		Get
			Postcode = mstrPostcode
		End Get
		Set(ByVal Value As String)
			mstrPostcode = Value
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
	
	''' <summary>
	''' This is the last of the column properties. The class has no methods, so copying or comparing
	''' instances is left to callers, field by field.
	''' </summary>
	Public Property TelephoneNumber() As String
		Get
			TelephoneNumber = mstrTelephoneNumber
		End Get
		Set(ByVal Value As String)
			mstrTelephoneNumber = Value
		End Set
	End Property
End Class
