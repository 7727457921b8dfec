Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one Beneficiary row (table tblBeneficiary): one property per column, named as the
''' column without its type prefix, as clsQTACBL fills it. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsBeneficiary_NET.clsBeneficiary")> Public Class clsBeneficiary
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsBeneficiary"
	
	'Properties
	Private mlngPKBeneficiary As Integer
	Private mlngFKBankAccount As Integer
	Private mlngFKBeneficiaryType As Integer
	Private mblnDefaultRecord As Boolean
	Private mblnPensions As Boolean
	Private mlngWPKBeneficiary As Integer
	Private mlngenmPortalRowStatus As Integer
	Private mstrAddress1 As String
	Private mstrAddress2 As String
	Private mstrAddress3 As String
	Private mstrAddress4 As String
	Private mstrBeneficiary As String
	Private mstrEmail As String
	Private mstrNESTEmployerRef As String
	Private mstrNOWEmployerIdentifier As String
	Private mstrNOWPayPointCode As String
	Private mstrNOWScheme As String
	Private mstrNOWSchemeCategory As String
	Private mstrNOWSchemeIndicator As String
	Private mstrPhoneNumber As String
	Private mstrPostcode As String
	
	Public Property PKBeneficiary() As Integer
		Get
			PKBeneficiary = mlngPKBeneficiary
		End Get
		Set(ByVal Value As Integer)
			mlngPKBeneficiary = Value
		End Set
	End Property
	
	Public Property FKBankAccount() As Integer
		Get
			FKBankAccount = mlngFKBankAccount
		End Get
		Set(ByVal Value As Integer)
			mlngFKBankAccount = Value
		End Set
	End Property
	
	Public Property FKBeneficiaryType() As Integer
		Get
			FKBeneficiaryType = mlngFKBeneficiaryType
		End Get
		Set(ByVal Value As Integer)
			mlngFKBeneficiaryType = Value
		End Set
	End Property
	
	Public Property DefaultRecord() As Boolean
		Get
			DefaultRecord = mblnDefaultRecord
		End Get
		Set(ByVal Value As Boolean)
			mblnDefaultRecord = Value
		End Set
	End Property
	
	Public Property Pensions() As Boolean
		Get
			Pensions = mblnPensions
		End Get
		Set(ByVal Value As Boolean)
			mblnPensions = Value
		End Set
	End Property
	
	Public Property WPKBeneficiary() As Integer
		Get
			WPKBeneficiary = mlngWPKBeneficiary
		End Get
		Set(ByVal Value As Integer)
			mlngWPKBeneficiary = Value
		End Set
	End Property
	
	Public Property enmPortalRowStatus() As Integer
		Get
			enmPortalRowStatus = mlngenmPortalRowStatus
		End Get
		Set(ByVal Value As Integer)
			mlngenmPortalRowStatus = Value
		End Set
	End Property
	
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
	
	Public Property Beneficiary() As String
		Get
			Beneficiary = mstrBeneficiary
		End Get
		Set(ByVal Value As String)
			mstrBeneficiary = Value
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
	
	Public Property NESTEmployerRef() As String
		Get
			NESTEmployerRef = mstrNESTEmployerRef
		End Get
		Set(ByVal Value As String)
			mstrNESTEmployerRef = Value
		End Set
	End Property
	
	Public Property NOWEmployerIdentifier() As String
		Get
			NOWEmployerIdentifier = mstrNOWEmployerIdentifier
		End Get
		Set(ByVal Value As String)
			mstrNOWEmployerIdentifier = Value
		End Set
	End Property
	
	Public Property NOWPayPointCode() As String
		Get
			NOWPayPointCode = mstrNOWPayPointCode
		End Get
		Set(ByVal Value As String)
			mstrNOWPayPointCode = Value
		End Set
	End Property
	
	Public Property NOWScheme() As String
		Get
			NOWScheme = mstrNOWScheme
		End Get
		Set(ByVal Value As String)
			mstrNOWScheme = Value
		End Set
	End Property
	
	Public Property NOWSchemeCategory() As String
		Get
			NOWSchemeCategory = mstrNOWSchemeCategory
		End Get
		Set(ByVal Value As String)
			mstrNOWSchemeCategory = Value
		End Set
	End Property
	
	Public Property NOWSchemeIndicator() As String
		Get
			NOWSchemeIndicator = mstrNOWSchemeIndicator
		End Get
		Set(ByVal Value As String)
			mstrNOWSchemeIndicator = Value
		End Set
	End Property
	
	Public Property PhoneNumber() As String
		Get
			PhoneNumber = mstrPhoneNumber
		End Get
		Set(ByVal Value As String)
			mstrPhoneNumber = Value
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
End Class
