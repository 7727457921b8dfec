Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one PensionFund row (table tblPensionFund):
''' the columns that the migration utility reads, each named as the column without its type
''' prefix, as clsQTACBL fills them. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsPensionFund_NET.clsPensionFund")> Public Class clsPensionFund
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsPensionFund"
	
	'Properties
	Private mlngPKPensionFund As Integer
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
	Private mstrPensionFundName As String
	
	Public Property PKPensionFund() As Integer
		Get
			PKPensionFund = mlngPKPensionFund
		End Get
		Set(ByVal Value As Integer)
			mlngPKPensionFund = Value
		End Set
	End Property
	
	Public Property ECONSCONSelection() As Integer
		Get
			ECONSCONSelection = mlngECONSCONSelection
		End Get
		Set(ByVal Value As Integer)
			mlngECONSCONSelection = Value
		End Set
	End Property
	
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
	
	Public Property PensionFundName() As String
		Get
			PensionFundName = mstrPensionFundName
		End Get
		Set(ByVal Value As String)
			mstrPensionFundName = Value
		End Set
	End Property
End Class
