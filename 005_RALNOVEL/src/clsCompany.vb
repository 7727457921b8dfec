Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one Company row (table tblCompany):
''' the columns that the migration utility reads, each named as the column without its type
''' prefix, as clsQTACBL fills them. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsCompany_NET.clsCompany")> Public Class clsCompany
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsCompany"
	
	'Properties
	Private mlngPKCompany As Integer
	Private mdtmNextThreeYearAnniversary As Date
	Private mdtmReEnrolmentDate As Date
	Private mlngFKBankAccount As Integer
	Private mlngFKLUPayFrequency As Integer
	Private mlngFKLUBACSFileFormat As Integer
	Private mlngFKContact As Integer
	Private mlngFKPayslipReport As Integer
	Private mstrCompanyName As String
	Private mstrTaxRef As String
	Private mlngNICMethod As Integer
	Private mlngCalculationType As Integer
	Private mblnPayPeriodsAccepted As Boolean
	Private mblnClosed As Boolean
	Private mblnLocked As Boolean
	Private mblnTaxCodesUplifted As Boolean
	Private mlngMigrationToNextTaxYear As Integer
	Private mstrECON As String
	Private mstrECONSuffix As String
	Private mlngECONSchemeType As Integer
	Private mstrLockedBy As String
	Private mdblHolidayGPPer As Double
	Private mblnShowHolidayCredits As Boolean
	Private mlngFKTaxDistrict As Integer
	Private mstrSenderId As String
	Private mstrClientNumber As String
	Private mlngFontSize As Integer
	Private mlngFKSection As Integer
	Private mstrAccountOfficeRef As String
	Private mdtmCessationDate As Date
	Private mstrEOYCorreleationID As String
	Private mstrEOYStatus As String
	Private mstrEOYP35PartCorreleationID As String
	Private mstrEOYP35PartStatus As String
	Private mstrEOYP14PartCorreleationID As String
	Private mstrEOYP14PartStatus As String
	Private mstrEOYError As String
	Private mstrEOYP35PartError As String
	Private mstrEOYP14PartError As String
	Private mstrUserDefinedLabel1 As String
	Private mstrUserDefinedLabel2 As String
	Private mstrUserDefinedLabel3 As String
	Private mstrUserDefinedLabel4 As String
	Private mstrUserDefinedLabel5 As String
	Private mstrPayFreqMigrated As String
	Private mlngTargetPK As Integer
	Private mblnRTIEnabled As Boolean
	Private mlngFKRTILog As Integer
	Private mblnRTIOnboarded As Boolean
	Private mstrNormalHoursWorked As String
	Private mlngFKLUPaymentMethod As Integer
	Private mlngFKLUPensionSchemeType As Integer
	Private mlngFKLUNICode As Integer
	Private mdblTotalDue As Double
	Private mdblEOYTotalSSPRecovery As Double
	Private mlngFKContactBureau As Integer
	Private mdtmDutyStart As Date
	Private mblnAllowTalmevikToAssessWorkers As Boolean
	Private mlngFKAEPensionSchemeType As Integer
	Private mdtmThreeYearAnniversary As Date
	Private mstrCOTAXUTR As String
	Private mlngFKBankAccountHMRC As Integer
	Private mblnMicroEmployerTempRelaxation As Boolean
	Private mblnPRPalignedToTaxperiod As Boolean
	Private mdblBFEmpAllowance As Double
	Private mlngEASetAndEPSSubmittedPeriod As Integer
	Private mdtmLastDateOfReportedInactivity As Date
	Private mlngEABroughtForwardPeriod As Integer
	Private mlngenmPayPeriodPRPType As Integer
	
	Public Property PKCompany() As Integer
		Get
			PKCompany = mlngPKCompany
		End Get
		Set(ByVal Value As Integer)
			mlngPKCompany = Value
		End Set
	End Property
	
	Public Property NextThreeYearAnniversary() As Date
		Get
			NextThreeYearAnniversary = mdtmNextThreeYearAnniversary
		End Get
		Set(ByVal Value As Date)
			mdtmNextThreeYearAnniversary = Value
		End Set
	End Property
	
	Public Property ReEnrolmentDate() As Date
		Get
			ReEnrolmentDate = mdtmReEnrolmentDate
		End Get
		Set(ByVal Value As Date)
			mdtmReEnrolmentDate = Value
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
	
	Public Property FKLUPayFrequency() As Integer
		Get
			FKLUPayFrequency = mlngFKLUPayFrequency
		End Get
		Set(ByVal Value As Integer)
			mlngFKLUPayFrequency = Value
		End Set
	End Property
	
	Public Property FKLUBACSFileFormat() As Integer
		Get
			FKLUBACSFileFormat = mlngFKLUBACSFileFormat
		End Get
		Set(ByVal Value As Integer)
			mlngFKLUBACSFileFormat = Value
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
	
	Public Property FKPayslipReport() As Integer
		Get
			FKPayslipReport = mlngFKPayslipReport
		End Get
		Set(ByVal Value As Integer)
			mlngFKPayslipReport = Value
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
	
	Public Property TaxRef() As String
		Get
			TaxRef = mstrTaxRef
		End Get
		Set(ByVal Value As String)
			mstrTaxRef = Value
		End Set
	End Property
	
	Public Property NICMethod() As Integer
		Get
			NICMethod = mlngNICMethod
		End Get
		Set(ByVal Value As Integer)
			mlngNICMethod = Value
		End Set
	End Property
	
	Public Property CalculationType() As Integer
		Get
			CalculationType = mlngCalculationType
		End Get
		Set(ByVal Value As Integer)
			mlngCalculationType = Value
		End Set
	End Property
	
	Public Property PayPeriodsAccepted() As Boolean
		Get
			PayPeriodsAccepted = mblnPayPeriodsAccepted
		End Get
		Set(ByVal Value As Boolean)
			mblnPayPeriodsAccepted = Value
		End Set
	End Property
	
	Public Property Closed() As Boolean
		Get
			Closed = mblnClosed
		End Get
		Set(ByVal Value As Boolean)
			mblnClosed = Value
		End Set
	End Property
	
	Public Property Locked() As Boolean
		Get
			Locked = mblnLocked
		End Get
		Set(ByVal Value As Boolean)
			mblnLocked = Value
		End Set
	End Property
	
	Public Property TaxCodesUplifted() As Boolean
		Get
			TaxCodesUplifted = mblnTaxCodesUplifted
		End Get
		Set(ByVal Value As Boolean)
			mblnTaxCodesUplifted = Value
		End Set
	End Property
	
	Public Property MigrationToNextTaxYear() As Integer
		Get
			MigrationToNextTaxYear = mlngMigrationToNextTaxYear
		End Get
		Set(ByVal Value As Integer)
			mlngMigrationToNextTaxYear = Value
		End Set
	End Property
	
	Public Property ECON() As String
		Get
			ECON = mstrECON
		End Get
		Set(ByVal Value As String)
			mstrECON = Value
		End Set
	End Property
	
	Public Property ECONSuffix() As String
		Get
			ECONSuffix = mstrECONSuffix
		End Get
		Set(ByVal Value As String)
			mstrECONSuffix = Value
		End Set
	End Property
	
	Public Property ECONSchemeType() As Integer
		Get
			ECONSchemeType = mlngECONSchemeType
		End Get
		Set(ByVal Value As Integer)
			mlngECONSchemeType = Value
		End Set
	End Property
	
	Public Property LockedBy() As String
		Get
			LockedBy = mstrLockedBy
		End Get
		Set(ByVal Value As String)
			mstrLockedBy = Value
		End Set
	End Property
	
	Public Property HolidayGPPer() As Double
		Get
			HolidayGPPer = mdblHolidayGPPer
		End Get
		Set(ByVal Value As Double)
			mdblHolidayGPPer = Value
		End Set
	End Property
	
	Public Property ShowHolidayCredits() As Boolean
		Get
			ShowHolidayCredits = mblnShowHolidayCredits
		End Get
		Set(ByVal Value As Boolean)
			mblnShowHolidayCredits = Value
		End Set
	End Property
	
	Public Property FKTaxDistrict() As Integer
		Get
			FKTaxDistrict = mlngFKTaxDistrict
		End Get
		Set(ByVal Value As Integer)
			mlngFKTaxDistrict = Value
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
	
	Public Property ClientNumber() As String
		Get
			ClientNumber = mstrClientNumber
		End Get
		Set(ByVal Value As String)
			mstrClientNumber = Value
		End Set
	End Property
	
	Public Property FontSize() As Integer
		Get
			FontSize = mlngFontSize
		End Get
		Set(ByVal Value As Integer)
			mlngFontSize = Value
		End Set
	End Property
	
	Public Property FKSection() As Integer
		Get
			FKSection = mlngFKSection
		End Get
		Set(ByVal Value As Integer)
			mlngFKSection = Value
		End Set
	End Property
	
	Public Property AccountOfficeRef() As String
		Get
			AccountOfficeRef = mstrAccountOfficeRef
		End Get
		Set(ByVal Value As String)
			mstrAccountOfficeRef = Value
		End Set
	End Property
	
	Public Property CessationDate() As Date
		Get
			CessationDate = mdtmCessationDate
		End Get
		Set(ByVal Value As Date)
			mdtmCessationDate = Value
		End Set
	End Property
	
	Public Property EOYCorreleationID() As String
		Get
			EOYCorreleationID = mstrEOYCorreleationID
		End Get
		Set(ByVal Value As String)
			mstrEOYCorreleationID = Value
		End Set
	End Property
	
	Public Property EOYStatus() As String
		Get
			EOYStatus = mstrEOYStatus
		End Get
		Set(ByVal Value As String)
			mstrEOYStatus = Value
		End Set
	End Property
	
	Public Property EOYP35PartCorreleationID() As String
		Get
			EOYP35PartCorreleationID = mstrEOYP35PartCorreleationID
		End Get
		Set(ByVal Value As String)
			mstrEOYP35PartCorreleationID = Value
		End Set
	End Property
	
	Public Property EOYP35PartStatus() As String
		Get
			EOYP35PartStatus = mstrEOYP35PartStatus
		End Get
		Set(ByVal Value As String)
			mstrEOYP35PartStatus = Value
		End Set
	End Property
	
	Public Property EOYP14PartCorreleationID() As String
		Get
			EOYP14PartCorreleationID = mstrEOYP14PartCorreleationID
		End Get
		Set(ByVal Value As String)
			mstrEOYP14PartCorreleationID = Value
		End Set
	End Property
	
	Public Property EOYP14PartStatus() As String
		Get
			EOYP14PartStatus = mstrEOYP14PartStatus
		End Get
		Set(ByVal Value As String)
			mstrEOYP14PartStatus = Value
		End Set
	End Property
	
	Public Property EOYError() As String
		Get
			EOYError = mstrEOYError
		End Get
		Set(ByVal Value As String)
			mstrEOYError = Value
		End Set
	End Property
	
	Public Property EOYP35PartError() As String
		Get
			EOYP35PartError = mstrEOYP35PartError
		End Get
		Set(ByVal Value As String)
			mstrEOYP35PartError = Value
		End Set
	End Property
	
	Public Property EOYP14PartError() As String
		Get
			EOYP14PartError = mstrEOYP14PartError
		End Get
		Set(ByVal Value As String)
			mstrEOYP14PartError = Value
		End Set
	End Property
	
	Public Property UserDefinedLabel1() As String
		Get
			UserDefinedLabel1 = mstrUserDefinedLabel1
		End Get
		Set(ByVal Value As String)
			mstrUserDefinedLabel1 = Value
		End Set
	End Property
	
	Public Property UserDefinedLabel2() As String
		Get
			UserDefinedLabel2 = mstrUserDefinedLabel2
		End Get
		Set(ByVal Value As String)
			mstrUserDefinedLabel2 = Value
		End Set
	End Property
	
	Public Property UserDefinedLabel3() As String
		Get
			UserDefinedLabel3 = mstrUserDefinedLabel3
		End Get
		Set(ByVal Value As String)
			mstrUserDefinedLabel3 = Value
		End Set
	End Property
	
	Public Property UserDefinedLabel4() As String
		Get
			UserDefinedLabel4 = mstrUserDefinedLabel4
		End Get
		Set(ByVal Value As String)
			mstrUserDefinedLabel4 = Value
		End Set
	End Property
	
	Public Property UserDefinedLabel5() As String
		Get
			UserDefinedLabel5 = mstrUserDefinedLabel5
		End Get
		Set(ByVal Value As String)
			mstrUserDefinedLabel5 = Value
		End Set
	End Property
	
	Public Property PayFreqMigrated() As String
		Get
			PayFreqMigrated = mstrPayFreqMigrated
		End Get
		Set(ByVal Value As String)
			mstrPayFreqMigrated = Value
		End Set
	End Property
	
	Public Property TargetPK() As Integer
		Get
			TargetPK = mlngTargetPK
		End Get
		Set(ByVal Value As Integer)
			mlngTargetPK = Value
		End Set
	End Property
	
	Public Property RTIEnabled() As Boolean
		Get
			RTIEnabled = mblnRTIEnabled
		End Get
		Set(ByVal Value As Boolean)
			mblnRTIEnabled = Value
		End Set
	End Property
	
	Public Property FKRTILog() As Integer
		Get
			FKRTILog = mlngFKRTILog
		End Get
		Set(ByVal Value As Integer)
			mlngFKRTILog = Value
		End Set
	End Property
	
	Public Property RTIOnboarded() As Boolean
		Get
			RTIOnboarded = mblnRTIOnboarded
		End Get
		Set(ByVal Value As Boolean)
			mblnRTIOnboarded = Value
		End Set
	End Property
	
	Public Property NormalHoursWorked() As String
		Get
			NormalHoursWorked = mstrNormalHoursWorked
		End Get
		Set(ByVal Value As String)
			mstrNormalHoursWorked = Value
		End Set
	End Property
	
	Public Property FKLUPaymentMethod() As Integer
		Get
			FKLUPaymentMethod = mlngFKLUPaymentMethod
		End Get
		Set(ByVal Value As Integer)
			mlngFKLUPaymentMethod = Value
		End Set
	End Property
	
	Public Property FKLUPensionSchemeType() As Integer
		Get
			FKLUPensionSchemeType = mlngFKLUPensionSchemeType
		End Get
		Set(ByVal Value As Integer)
			mlngFKLUPensionSchemeType = Value
		End Set
	End Property
	
	Public Property FKLUNICode() As Integer
		Get
			FKLUNICode = mlngFKLUNICode
		End Get
		Set(ByVal Value As Integer)
			mlngFKLUNICode = Value
		End Set
	End Property
	
	Public Property TotalDue() As Double
		Get
			TotalDue = mdblTotalDue
		End Get
		Set(ByVal Value As Double)
			mdblTotalDue = Value
		End Set
	End Property
	
	Public Property EOYTotalSSPRecovery() As Double
		Get
			EOYTotalSSPRecovery = mdblEOYTotalSSPRecovery
		End Get
		Set(ByVal Value As Double)
			mdblEOYTotalSSPRecovery = Value
		End Set
	End Property
	
	Public Property FKContactBureau() As Integer
		Get
			FKContactBureau = mlngFKContactBureau
		End Get
		Set(ByVal Value As Integer)
			mlngFKContactBureau = Value
		End Set
	End Property
	
	Public Property DutyStart() As Date
		Get
			DutyStart = mdtmDutyStart
		End Get
		Set(ByVal Value As Date)
			mdtmDutyStart = Value
		End Set
	End Property
	
	Public Property AllowTalmevikToAssessWorkers() As Boolean
		Get
			AllowTalmevikToAssessWorkers = mblnAllowTalmevikToAssessWorkers
		End Get
		Set(ByVal Value As Boolean)
			mblnAllowTalmevikToAssessWorkers = Value
		End Set
	End Property
	
	Public Property FKAEPensionSchemeType() As Integer
		Get
			FKAEPensionSchemeType = mlngFKAEPensionSchemeType
		End Get
		Set(ByVal Value As Integer)
			mlngFKAEPensionSchemeType = Value
		End Set
	End Property
	
	Public Property ThreeYearAnniversary() As Date
		Get
			ThreeYearAnniversary = mdtmThreeYearAnniversary
		End Get
		Set(ByVal Value As Date)
			mdtmThreeYearAnniversary = Value
		End Set
	End Property
	
	Public Property COTAXUTR() As String
		Get
			COTAXUTR = mstrCOTAXUTR
		End Get
		Set(ByVal Value As String)
			mstrCOTAXUTR = Value
		End Set
	End Property
	
	Public Property FKBankAccountHMRC() As Integer
		Get
			FKBankAccountHMRC = mlngFKBankAccountHMRC
		End Get
		Set(ByVal Value As Integer)
			mlngFKBankAccountHMRC = Value
		End Set
	End Property
	
	Public Property MicroEmployerTempRelaxation() As Boolean
		Get
			MicroEmployerTempRelaxation = mblnMicroEmployerTempRelaxation
		End Get
		Set(ByVal Value As Boolean)
			mblnMicroEmployerTempRelaxation = Value
		End Set
	End Property
	
	Public Property PRPalignedToTaxperiod() As Boolean
		Get
			PRPalignedToTaxperiod = mblnPRPalignedToTaxperiod
		End Get
		Set(ByVal Value As Boolean)
			mblnPRPalignedToTaxperiod = Value
		End Set
	End Property
	
	Public Property BFEmpAllowance() As Double
		Get
			BFEmpAllowance = mdblBFEmpAllowance
		End Get
		Set(ByVal Value As Double)
			mdblBFEmpAllowance = Value
		End Set
	End Property
	
	Public Property EASetAndEPSSubmittedPeriod() As Integer
		Get
			EASetAndEPSSubmittedPeriod = mlngEASetAndEPSSubmittedPeriod
		End Get
		Set(ByVal Value As Integer)
			mlngEASetAndEPSSubmittedPeriod = Value
		End Set
	End Property
	
	Public Property LastDateOfReportedInactivity() As Date
		Get
			LastDateOfReportedInactivity = mdtmLastDateOfReportedInactivity
		End Get
		Set(ByVal Value As Date)
			mdtmLastDateOfReportedInactivity = Value
		End Set
	End Property
	
	Public Property EABroughtForwardPeriod() As Integer
		Get
			EABroughtForwardPeriod = mlngEABroughtForwardPeriod
		End Get
		Set(ByVal Value As Integer)
			mlngEABroughtForwardPeriod = Value
		End Set
	End Property
	
	Public Property enmPayPeriodPRPType() As Integer
		Get
			enmPayPeriodPRPType = mlngenmPayPeriodPRPType
		End Get
		Set(ByVal Value As Integer)
			mlngenmPayPeriodPRPType = Value
		End Set
	End Property
End Class
