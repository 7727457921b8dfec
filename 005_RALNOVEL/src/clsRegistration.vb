Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one Registration row (table tblRegistration):
''' the columns that the migration utility reads, each named as the column without its type
''' prefix, as clsQTACBL fills them. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsRegistration_NET.clsRegistration")> Public Class clsRegistration
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsRegistration"
	
	'Properties
	Private mlngPKRegistration As Integer
	''' <summary>
	''' Filled from column dtmLicenseExpiryDate once clsQTACBL drops its three-letter prefix; a NULL
	''' there leaves the Date default, so a missing expiry and an unfilled record read the same.
	''' </summary>
	Private mdtmLicenseExpiryDate As Date
	Private mstrRegistrationCompany As String
	''' <summary>
	''' The four PIN groups come from separate columns, each filled on its own: a NULL in one leaves
	''' only that field Nothing while the others still fill.
	''' </summary>
	Private mstrRegistrationPINGroup1 As String
	Private mstrRegistrationPINGroup2 As String
	Private mstrRegistrationPINGroup3 As String
	Private mstrRegistrationPINGroup4 As String
	Private mstrRegistrationName As String
	
	''' <summary>
	''' clsQTACBL finds each setter by the column name without its prefix, ignoring case; renaming a
	''' property stops it being filled with no error, since an unmatched column is passed over.
	''' </summary>
	Public Property PKRegistration() As Integer
		Get
			PKRegistration = mlngPKRegistration
		End Get
		Set(ByVal Value As Integer)
			mlngPKRegistration = Value
		End Set
	End Property
	
	''' <summary>
	''' A column value that is not already a Date goes through Convert.ChangeType before this setter
	''' is called, so one that cannot convert fails in clsQTACBL, not here.
	''' </summary>
	Public Property LicenseExpiryDate() As Date
		Get
			LicenseExpiryDate = mdtmLicenseExpiryDate
		End Get
		Set(ByVal Value As Date)
			mdtmLicenseExpiryDate = Value
		End Set
	End Property
	
	Public Property RegistrationCompany() As String
		Get
			RegistrationCompany = mstrRegistrationCompany
		End Get
		Set(ByVal Value As String)
			mstrRegistrationCompany = Value
		End Set
	End Property
	
	Public Property RegistrationPINGroup1() As String
		Get
			RegistrationPINGroup1 = mstrRegistrationPINGroup1
		End Get
		Set(ByVal Value As String)
			mstrRegistrationPINGroup1 = Value
		End Set
	End Property
	
	Public Property RegistrationPINGroup2() As String
		Get
			RegistrationPINGroup2 = mstrRegistrationPINGroup2
		End Get
		Set(ByVal Value As String)
			mstrRegistrationPINGroup2 = Value
		End Set
	End Property
	
	Public Property RegistrationPINGroup3() As String
		Get
			RegistrationPINGroup3 = mstrRegistrationPINGroup3
		End Get
		Set(ByVal Value As String)
			mstrRegistrationPINGroup3 = Value
		End Set
	End Property
	
	Public Property RegistrationPINGroup4() As String
		Get
			RegistrationPINGroup4 = mstrRegistrationPINGroup4
		End Get
		Set(ByVal Value As String)
			mstrRegistrationPINGroup4 = Value
		End Set
	End Property
	
	Public Property RegistrationName() As String
		Get
			RegistrationName = mstrRegistrationName
		End Get
		Set(ByVal Value As String)
			mstrRegistrationName = Value
		End Set
	End Property
End Class
