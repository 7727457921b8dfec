Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one PensionFund row (table tblPensionFund):
''' every column of the table, each named as the column without its type prefix, as clsQTACBL
''' fills them. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsPensionFund_NET.clsPensionFund")> Public Class clsPensionFund
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsPensionFund"
	
	'Properties
	Private mlngPKPensionFund As Integer
	''' <summary>
	''' Each backing field holds its type's default until its setter runs: 0 for Integer and Double,
	''' False for Boolean, and Nothing for String. A property read before it is filled therefore
	''' returns that default rather than raising an error. Fields with an mlng prefix are declared
	''' Integer, which is 32 bits in .NET.
	''' </summary>
	Private mlngECONSCONSelection As Integer
	Private mblnEeCalcBetweenLELandUEL As Boolean
	Private mblnErCalcBetweenLELandUEL As Boolean
	Private mblnErPaysEeNIRebate As Boolean
	Private mblnIRAPP As Boolean
	Private mstrSCONCOMP As String
	Private mstrSCONCOMPSuffix As String
	Private mstrSCONCOSR As String
	Private mstrSCONCOSRSuffix As String
	Private mlngFKAEGroup As Integer
	Private mlngFKBeneficiary As Integer
	Private mlngFKCompany As Integer
	Private mlngFKGeneralLedger As Integer
	Private mlngFKPaymentSource As Integer
	Private mblnDefaultAEPension As Boolean
	Private mblnERNISavingIncluded As Boolean
	Private mblnEmployeeCalcBetweenAELowerAndUpper As Boolean
	Private mblnErCalcBetweenAELowerAndUpper As Boolean
	Private mblnMaxContribution As Boolean
	Private mblnNetPayArrangement As Boolean
	Private mblnPapdisFormat As Boolean
	Private mblnQualifyingScheme As Boolean
	Private mblnSalaryExchange As Boolean
	Private mblnSelfCertified As Boolean
	Private mdblEePercentage As Double
	Private mdblErNICReinvestment As Double
	Private mdblErPercentage As Double
	Private mdblMaximumContribution As Double
	Private mdblMinEEContribution As Double
	Private mdblMinTotalContribution As Double
	Private mlngAEPensionType As Integer
	Private mlngWPKPensionFund As Integer
	Private mlngenmPortalRowStatus As Integer
	Private mstrNOWERCode As String
	Private mstrNOWPayCode As String
	Private mstrNOWSchemeCode As String
	Private mstrPensionFundName As String
	Private mstrSchemeRef As String
	Private mblnUsePensionProviderAPI As Boolean
	Private mlngenmPaymentStatus As Integer
	Private mlngAcknowledgementID As Integer
	Private mblnPensionSync As Boolean
	Private mstrNESTGroupReference As String
	
	''' <summary>
	''' The setter stores the value without checking that it is positive or unique, so two objects
	''' in one clsPensionFunds collection can carry the same value. The keys given to that
	''' collection's Add are separate from this property.
	''' </summary>
	Public Property PKPensionFund() As Integer
		Get
			PKPensionFund = mlngPKPensionFund
		End Get
		Set(ByVal Value As Integer)
			mlngPKPensionFund = Value
		End Set
	End Property
	
	''' <summary>
	''' With Option Strict Off, assigning a Double to this Integer property converts it implicitly
	''' using banker's rounding, so 2.5 is stored as 2 and 3.5 as 4. A value beyond 2,147,483,647
	''' raises an OverflowException instead of being stored.
	''' </summary>
	Public Property ECONSCONSelection() As Integer
		Get
			ECONSCONSelection = mlngECONSCONSelection
		End Get
		Set(ByVal Value As Integer)
			mlngECONSCONSelection = Value
		End Set
	End Property
	
	''' <summary>
	''' This flag and EmployeeCalcBetweenAELowerAndUpper are separate fields, and the same holds for
	''' the Er pair. Nothing here stops both flags of a pair being True at once or keeps them in
	''' step.
	''' </summary>
	Public Property EeCalcBetweenLELandUEL() As Boolean
		Get
			EeCalcBetweenLELandUEL = mblnEeCalcBetweenLELandUEL
		End Get
		Set(ByVal Value As Boolean)
			mblnEeCalcBetweenLELandUEL = Value
		End Set
	End Property
	
	Public Property ErCalcBetweenLELandUEL() As Boolean
		Get
			ErCalcBetweenLELandUEL = mblnErCalcBetweenLELandUEL
		End Get
		Set(ByVal Value As Boolean)
			mblnErCalcBetweenLELandUEL = Value
		End Set
	End Property
	
	Public Property ErPaysEeNIRebate() As Boolean
		Get
			ErPaysEeNIRebate = mblnErPaysEeNIRebate
		End Get
		Set(ByVal Value As Boolean)
			mblnErPaysEeNIRebate = Value
		End Set
	End Property
	
	Public Property IRAPP() As Boolean
		Get
			IRAPP = mblnIRAPP
		End Get
		Set(ByVal Value As Boolean)
			mblnIRAPP = Value
		End Set
	End Property
	
	''' <summary>
	''' SCONCOMP and SCONCOMPSuffix are held as two separate strings, as are SCONCOSR and
	''' SCONCOSRSuffix. This class never joins or trims either pair.
	''' </summary>
	Public Property SCONCOMP() As String
		Get
			SCONCOMP = mstrSCONCOMP
		End Get
		Set(ByVal Value As String)
			mstrSCONCOMP = Value
		End Set
	End Property
	
	Public Property SCONCOMPSuffix() As String
		Get
			SCONCOMPSuffix = mstrSCONCOMPSuffix
		End Get
		Set(ByVal Value As String)
			mstrSCONCOMPSuffix = Value
		End Set
	End Property
	
	Public Property SCONCOSR() As String
		Get
			SCONCOSR = mstrSCONCOSR
		End Get
		Set(ByVal Value As String)
			mstrSCONCOSR = Value
		End Set
	End Property
	
	Public Property SCONCOSRSuffix() As String
		Get
			SCONCOSRSuffix = mstrSCONCOSRSuffix
		End Get
		Set(ByVal Value As String)
			mstrSCONCOSRSuffix = Value
		End Set
	End Property
	
	''' <summary>
	''' Like the other FK properties that follow, this holds an Integer without any check that a
	''' matching row exists, and an unset value reads as 0.
	''' </summary>
	Public Property FKAEGroup() As Integer
		Get
			FKAEGroup = mlngFKAEGroup
		End Get
		Set(ByVal Value As Integer)
			mlngFKAEGroup = Value
		End Set
	End Property
	
	Public Property FKBeneficiary() As Integer
		Get
			FKBeneficiary = mlngFKBeneficiary
		End Get
		Set(ByVal Value As Integer)
			mlngFKBeneficiary = Value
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
	
	Public Property FKGeneralLedger() As Integer
		Get
			FKGeneralLedger = mlngFKGeneralLedger
		End Get
		Set(ByVal Value As Integer)
			mlngFKGeneralLedger = Value
		End Set
	End Property
	
	Public Property FKPaymentSource() As Integer
		Get
			FKPaymentSource = mlngFKPaymentSource
		End Get
		Set(ByVal Value As Integer)
			mlngFKPaymentSource = Value
		End Set
	End Property
	
	''' <summary>
	''' Under Option Strict Off, a numeric source converts to Boolean as zero to False and any
	''' non-zero value to True, so -1 and 1 both read back as True.
	''' </summary>
	Public Property DefaultAEPension() As Boolean
		Get
			DefaultAEPension = mblnDefaultAEPension
		End Get
		Set(ByVal Value As Boolean)
			mblnDefaultAEPension = Value
		End Set
	End Property
	
	Public Property ERNISavingIncluded() As Boolean
		Get
			ERNISavingIncluded = mblnERNISavingIncluded
		End Get
		Set(ByVal Value As Boolean)
			mblnERNISavingIncluded = Value
		End Set
	End Property
	
	Public Property EmployeeCalcBetweenAELowerAndUpper() As Boolean
		Get
			EmployeeCalcBetweenAELowerAndUpper = mblnEmployeeCalcBetweenAELowerAndUpper
		End Get
		Set(ByVal Value As Boolean)
			mblnEmployeeCalcBetweenAELowerAndUpper = Value
		End Set
	End Property
	
	Public Property ErCalcBetweenAELowerAndUpper() As Boolean
		Get
			ErCalcBetweenAELowerAndUpper = mblnErCalcBetweenAELowerAndUpper
		End Get
		Set(ByVal Value As Boolean)
			mblnErCalcBetweenAELowerAndUpper = Value
		End Set
	End Property
	
	''' <summary>
	''' MaxContribution and MaximumContribution are separate fields. Setting the flag leaves the
	''' Double amount unchanged, and a non-zero amount does not set the flag.
	''' </summary>
	Public Property MaxContribution() As Boolean
		Get
			MaxContribution = mblnMaxContribution
		End Get
		Set(ByVal Value As Boolean)
			mblnMaxContribution = Value
		End Set
	End Property
	
	Public Property NetPayArrangement() As Boolean
		Get
			NetPayArrangement = mblnNetPayArrangement
		End Get
		Set(ByVal Value As Boolean)
			mblnNetPayArrangement = Value
		End Set
	End Property
	
	Public Property PapdisFormat() As Boolean
		Get
			PapdisFormat = mblnPapdisFormat
		End Get
		Set(ByVal Value As Boolean)
			mblnPapdisFormat = Value
		End Set
	End Property
	
	Public Property QualifyingScheme() As Boolean
		Get
			QualifyingScheme = mblnQualifyingScheme
		End Get
		Set(ByVal Value As Boolean)
			mblnQualifyingScheme = Value
		End Set
	End Property
	
	Public Property SalaryExchange() As Boolean
		Get
			SalaryExchange = mblnSalaryExchange
		End Get
		Set(ByVal Value As Boolean)
			mblnSalaryExchange = Value
		End Set
	End Property
	
	Public Property SelfCertified() As Boolean
		Get
			SelfCertified = mblnSelfCertified
		End Get
		Set(ByVal Value As Boolean)
			mblnSelfCertified = Value
		End Set
	End Property
	
	''' <summary>
	''' Percentages and amounts are stored as Double exactly as given, with no scaling or range
	''' check, so negative values and values above 100 are kept. Decimal fractions such as 0.1 are
	''' held only approximately in binary floating point.
	''' </summary>
	Public Property EePercentage() As Double
		Get
			EePercentage = mdblEePercentage
		End Get
		Set(ByVal Value As Double)
			mdblEePercentage = Value
		End Set
	End Property
	
	Public Property ErNICReinvestment() As Double
		Get
			ErNICReinvestment = mdblErNICReinvestment
		End Get
		Set(ByVal Value As Double)
			mdblErNICReinvestment = Value
		End Set
	End Property
	
	Public Property ErPercentage() As Double
		Get
			ErPercentage = mdblErPercentage
		End Get
		Set(ByVal Value As Double)
			mdblErPercentage = Value
		End Set
	End Property
	
	Public Property MaximumContribution() As Double
		Get
			MaximumContribution = mdblMaximumContribution
		End Get
		Set(ByVal Value As Double)
			mdblMaximumContribution = Value
		End Set
	End Property
	
	''' <summary>
	''' MinEEContribution and MinTotalContribution are never compared here, so a MinEEContribution
	''' larger than MinTotalContribution is accepted as it stands.
	''' </summary>
	Public Property MinEEContribution() As Double
		Get
			MinEEContribution = mdblMinEEContribution
		End Get
		Set(ByVal Value As Double)
			mdblMinEEContribution = Value
		End Set
	End Property
	
	Public Property MinTotalContribution() As Double
		Get
			MinTotalContribution = mdblMinTotalContribution
		End Get
		Set(ByVal Value As Double)
			mdblMinTotalContribution = Value
		End Set
	End Property
	
	Public Property AEPensionType() As Integer
		Get
			AEPensionType = mlngAEPensionType
		End Get
		Set(ByVal Value As Integer)
			mlngAEPensionType = Value
		End Set
	End Property
	
	''' <summary>
	''' WPKPensionFund has its own field, so setting it never changes PKPensionFund, and setting
	''' PKPensionFund never changes it.
	''' </summary>
	Public Property WPKPensionFund() As Integer
		Get
			WPKPensionFund = mlngWPKPensionFund
		End Get
		Set(ByVal Value As Integer)
			mlngWPKPensionFund = Value
		End Set
	End Property
	
	''' <summary>
	''' Held as a plain Integer, so the property accepts any Integer value and does not limit it to
	''' a fixed set. enmPaymentStatus further down works the same way.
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
	''' String properties return Nothing until set. VB's Len and a comparison with "" treat Nothing
	''' as empty, but calling an instance method such as .Trim() on the returned value raises a
	''' NullReferenceException.
	''' </summary>
	Public Property NOWERCode() As String
		Get
			NOWERCode = mstrNOWERCode
		End Get
		Set(ByVal Value As String)
			mstrNOWERCode = Value
		End Set
	End Property
	
	Public Property NOWPayCode() As String
		Get
			NOWPayCode = mstrNOWPayCode
		End Get
		Set(ByVal Value As String)
			mstrNOWPayCode = Value
		End Set
	End Property
	
	Public Property NOWSchemeCode() As String
		Get
			NOWSchemeCode = mstrNOWSchemeCode
		End Get
		Set(ByVal Value As String)
			mstrNOWSchemeCode = Value
		End Set
	End Property
	
	''' <summary>
	''' The setter keeps the name exactly as given, including its case and any leading or trailing
	''' spaces.
	''' </summary>
	Public Property PensionFundName() As String
		Get
			PensionFundName = mstrPensionFundName
		End Get
		Set(ByVal Value As String)
			mstrPensionFundName = Value
		End Set
	End Property
	
	Public Property SchemeRef() As String
		Get
			SchemeRef = mstrSchemeRef
		End Get
		Set(ByVal Value As String)
			mstrSchemeRef = Value
		End Set
	End Property
	
	''' <summary>
	''' Assigning DBNull.Value to this or any other typed property raises an InvalidCastException
	''' even under Option Strict Off, so a null column value has to be turned into a typed value
	''' before assignment.
	''' </summary>
	Public Property UsePensionProviderAPI() As Boolean
		Get
			UsePensionProviderAPI = mblnUsePensionProviderAPI
		End Get
		Set(ByVal Value As Boolean)
			mblnUsePensionProviderAPI = Value
		End Set
	End Property
	
	Public Property enmPaymentStatus() As Integer
		Get
			enmPaymentStatus = mlngenmPaymentStatus
		End Get
		Set(ByVal Value As Integer)
			mlngenmPaymentStatus = Value
		End Set
	End Property
	
	''' <summary>
	''' No link to enmPaymentStatus or PensionSync is kept here; each of the three is set and read
	''' on its own.
	''' </summary>
	Public Property AcknowledgementID() As Integer
		Get
			AcknowledgementID = mlngAcknowledgementID
		End Get
		Set(ByVal Value As Integer)
			mlngAcknowledgementID = Value
		End Set
	End Property
	
	Public Property PensionSync() As Boolean
		Get
			PensionSync = mblnPensionSync
		End Get
		Set(ByVal Value As Boolean)
			mblnPensionSync = Value
		End Set
	End Property
	
	''' <summary>
	''' The reference is stored verbatim, and before it is set it remains Nothing, which an Is
	''' Nothing test tells apart from an empty string.
	''' </summary>
	Public Property NESTGroupReference() As String
		Get
			NESTGroupReference = mstrNESTGroupReference
		End Get
		Set(ByVal Value As String)
			mstrNESTGroupReference = Value
		End Set
	End Property
End Class
