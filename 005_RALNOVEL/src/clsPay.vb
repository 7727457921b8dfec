Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one Pay row (table tblPay):
''' the columns that the migration utility reads, each named as the column without its type
''' prefix, as clsQTACBL fills them. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsPay_NET.clsPay")> Public Class clsPay
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsPay"
	
	'Properties
	Private mlngPKPay As Integer
	''' <summary>
	''' Integer fields start at 0 and Double fields at 0.0, so an unset key reads as 0 rather than
	''' as missing.
	''' </summary>
	Private mlngFKEmployee As Integer
	Private mlngFKLUPayFrequency As Integer
	Private mlngTaxWM As Integer
	''' <summary>
	''' Amounts are kept as Double, a binary floating-point type, so a sum such as 0.1 + 0.2 gives
	''' 0.30000000000000004 rather than exactly 0.3.
	''' </summary>
	Private mdblGrossPay As Double
	Private mlngPayStatus As Integer
	''' <summary>
	''' An unset Date holds Date.MinValue, not Nothing, so code reading PayDate cannot tell an empty
	''' row from that value.
	''' </summary>
	Private mdtmPayDate As Date
	Private mdblBasicHrs As Double
	Private mdblErNICReinvestment As Double
	Private mdblErNICSaving As Double
	Private mdblQualifyingEarnings As Double
	
	Public Property PKPay() As Integer
		Get
			PKPay = mlngPKPay
		End Get
		Set(ByVal Value As Integer)
			mlngPKPay = Value
		End Set
	End Property
	
	Public Property FKEmployee() As Integer
		Get
			FKEmployee = mlngFKEmployee
		End Get
		Set(ByVal Value As Integer)
			mlngFKEmployee = Value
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
	
	Public Property TaxWM() As Integer
		Get
			TaxWM = mlngTaxWM
		End Get
		Set(ByVal Value As Integer)
			mlngTaxWM = Value
		End Set
	End Property
	
	''' <summary>
	''' Any Double is accepted, including negatives, NaN and infinity, because the setter stores the
	''' value unchanged.
	''' </summary>
	Public Property GrossPay() As Double
		Get
			GrossPay = mdblGrossPay
		End Get
		Set(ByVal Value As Double)
			mdblGrossPay = Value
		End Set
	End Property
	
	''' <summary>
	''' Held as a plain Integer; no set of allowed status values is enforced here.
	''' </summary>
	Public Property PayStatus() As Integer
		Get
			PayStatus = mlngPayStatus
		End Get
		Set(ByVal Value As Integer)
			mlngPayStatus = Value
		End Set
	End Property
	
	''' <summary>
	''' Under Option Strict Off a String assigned here is converted using the current culture's date
	''' rules, so the same text can parse to different dates on differently configured machines.
	''' Text that cannot be parsed raises InvalidCastException.
	''' </summary>
	Public Property PayDate() As Date
		Get
			PayDate = mdtmPayDate
		End Get
		Set(ByVal Value As Date)
			mdtmPayDate = Value
		End Set
	End Property
	
	Public Property BasicHrs() As Double
		Get
			BasicHrs = mdblBasicHrs
		End Get
		Set(ByVal Value As Double)
			mdblBasicHrs = Value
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
	
	Public Property ErNICSaving() As Double
		Get
			ErNICSaving = mdblErNICSaving
		End Get
		Set(ByVal Value As Double)
			mdblErNICSaving = Value
		End Set
	End Property
	
	Public Property QualifyingEarnings() As Double
		Get
			QualifyingEarnings = mdblQualifyingEarnings
		End Get
		Set(ByVal Value As Double)
			mdblQualifyingEarnings = Value
		End Set
	End Property
End Class
