Imports System.Runtime.InteropServices

''' <summary>
''' COM clients create the class by this ProgId string.
''' </summary>
<ProgId("clsTempHolMaint_NET.clsLastYearPay")>
Public Class clsLastYearPay

	Private Const mstr_MODULE_NAME As String = "clsLastYearPay"

	''' <summary>
	''' All keys are 64-bit Long.
	''' </summary>
	Private mlngPKLastYearPay As Long
	''' <summary>
	''' Employee key for this record. It starts at 0, and the class never checks that a value has
	''' been set, so readers cannot tell 0 from an unset key.
	''' </summary>
	Private mlngFKEmployee As Long
	''' <summary>
	''' Kept as a bare key number. Nothing in this class looks up or validates what it refers to.
	''' </summary>
	Private mlngFKLUPayFrequency As Long
	''' <summary>
	''' Stored as given, with no range check. A fresh instance reads 0.
	''' </summary>
	Private mlngTaxWM As Long
	''' <summary>
	''' Unset dates stay at Date.MinValue (1 Jan 0001).
	''' </summary>
	Private mdtmPayDate As Date
	''' <summary>
	''' Double is binary floating point, so amounts such as 0.1 are not held exactly. Negative
	''' values are accepted as they are.
	''' </summary>
	Private mdblGrossPay As Double
	''' <summary>
	''' Start and end are independent. Nothing checks that the start comes before the end.
	''' </summary>
	Private mdtmStartPIWDate As Date
	''' <summary>
	''' On a fresh instance both dates read Date.MinValue, so a span such as End minus Start comes
	''' to zero days until both are set.
	''' </summary>
	Private mdtmEndPIWDate As Date
	''' <summary>
	''' Double, so fractional weeks such as 8.5 are kept.
	''' </summary>
	Private mdblTotalNumberOfWeeks As Double
	''' <summary>
	''' Any Long is kept, including negatives. The value is not linked to the PIW dates or worked
	''' out from them.
	''' </summary>
	Private mlngWaitingDays As Long
	''' <summary>
	''' Stored like the other Doubles and not worked out from any other field here.
	''' </summary>
	Private mdblAverageHours As Double
	''' <summary>
	''' The flag and its reason are independent. Setting it False does not clear the reason, which
	''' is Nothing until assigned.
	''' </summary>
	Private mblnSSPNotDue As Boolean
	Private mstrSSPNotDueReason As String
	''' <summary>
	''' Stored, not computed. GrossPay 4000 over 8 weeks is not turned into 500 here.
	''' </summary>
	Private mdblAverageWeeklyEarnings As Double
	''' <summary>
	''' Opt-out amounts are separate Doubles with no total or sign check.
	''' </summary>
	Private mdblOptOutEeContributions As Double
	''' <summary>
	''' Each opt-out amount below has its own field and property. Changing one never touches
	''' another.
	''' </summary>
	Private mdblOptOutErContribs As Double
	Private mdblOptOutAVCContributions As Double
	Private mdblOptOutGovContributions As Double
	Private mdblOptOutEeSalSac As Double
	Private mdblOptOutSalSacAVC As Double
	Private mdblOptOutErNICSaving As Double
	Private mdblOptOutErNICReinvestment As Double
	''' <summary>
	''' Stored value only. It is not derived from GrossPay or from the opt-out amounts.
	''' </summary>
	Private mdblQualifyingEarnings As Double
	''' <summary>
	''' These are kept apart from FKEmployee, and nothing links or compares the two employee keys.
	''' </summary>
	Private mlngLastYearsFKCompany As Long
	Private mlngLastYearsFKEmployee As Long

	''' <summary>
	''' Every property in the class follows this shape. Get hands back the field, and Set overwrites
	''' it with no checks, events or side effects, so a value read straight after a write is the
	''' value written.
	''' </summary>
	Public Property PKLastYearPay() As Long
		Get
			' Assigning to the property name sets the Get result, the same as Return
			' mlngPKLastYearPay.
			PKLastYearPay = mlngPKLastYearPay
		End Get
		Set(ByVal lngPKLastYearPay As Long)
			mlngPKLastYearPay = lngPKLastYearPay
		End Set
	End Property

	Public Property FKEmployee() As Long
		Get
			FKEmployee = mlngFKEmployee
		End Get
		Set(ByVal lngFKEmployee As Long)
			mlngFKEmployee = lngFKEmployee
		End Set
	End Property

	Public Property FKLUPayFrequency() As Long
		Get
			FKLUPayFrequency = mlngFKLUPayFrequency
		End Get
		Set(ByVal lngFKLUPayFrequency As Long)
			mlngFKLUPayFrequency = lngFKLUPayFrequency
		End Set
	End Property

	Public Property TaxWM() As Long
		Get
			TaxWM = mlngTaxWM
		End Get
		Set(ByVal lngTaxWM As Long)
			mlngTaxWM = lngTaxWM
		End Set
	End Property

	''' <summary>
	''' Date is a value type, so a caller holds its own copy and can change the stored date only
	''' through Set.
	''' </summary>
	Public Property PayDate() As Date
		Get
			PayDate = mdtmPayDate
		End Get
		Set(ByVal dtmPayDate As Date)
			mdtmPayDate = dtmPayDate
		End Set
	End Property

	Public Property GrossPay() As Double
		Get
			GrossPay = mdblGrossPay
		End Get
		Set(ByVal dblGrossPay As Double)
			mdblGrossPay = dblGrossPay
		End Set
	End Property

	Public Property StartPIWDate() As Date
		Get
			StartPIWDate = mdtmStartPIWDate
		End Get
		Set(ByVal dtmStartPIWDate As Date)
			mdtmStartPIWDate = dtmStartPIWDate
		End Set
	End Property

	Public Property EndPIWDate() As Date
		Get
			EndPIWDate = mdtmEndPIWDate
		End Get
		Set(ByVal dtmEndPIWDate As Date)
			mdtmEndPIWDate = dtmEndPIWDate
		End Set
	End Property

	''' <summary>
	''' Nothing stops 0 here. A caller dividing GrossPay 4000 by 0 weeks gets positive infinity from
	''' Double division rather than an exception, and 0 divided by 0 gives NaN.
	''' </summary>
	Public Property TotalNumberOfWeeks() As Double
		Get
			TotalNumberOfWeeks = mdblTotalNumberOfWeeks
		End Get
		Set(ByVal dblTotalNumberOfWeeks As Double)
			mdblTotalNumberOfWeeks = dblTotalNumberOfWeeks
		End Set
	End Property

	Public Property WaitingDays() As Long
		Get
			WaitingDays = mlngWaitingDays
		End Get
		Set(ByVal lngWaitingDays As Long)
			mlngWaitingDays = lngWaitingDays
		End Set
	End Property

	Public Property AverageHours() As Double
		Get
			AverageHours = mdblAverageHours
		End Get
		Set(ByVal dblAverageHours As Double)
			mdblAverageHours = dblAverageHours
		End Set
	End Property

	''' <summary>
	''' Starts False on a new instance.
	''' </summary>
	Public Property SSPNotDue() As Boolean
		Get
			SSPNotDue = mblnSSPNotDue
		End Get
		Set(ByVal blnSSPNotDue As Boolean)
			mblnSSPNotDue = blnSSPNotDue
		End Set
	End Property

	''' <summary>
	''' Set takes Nothing, an empty string or any text, and Get returns it as stored.
	''' </summary>
	Public Property SSPNotDueReason() As String
		Get
			SSPNotDueReason = mstrSSPNotDueReason
		End Get
		Set(ByVal strSSPNotDueReason As String)
			mstrSSPNotDueReason = strSSPNotDueReason
		End Set
	End Property

	''' <summary>
	''' Set does not compare the value with GrossPay divided by TotalNumberOfWeeks, so the stored
	''' average and those two fields can disagree.
	''' </summary>
	Public Property AverageWeeklyEarnings() As Double
		Get
			AverageWeeklyEarnings = mdblAverageWeeklyEarnings
		End Get
		Set(ByVal dblAverageWeeklyEarnings As Double)
			mdblAverageWeeklyEarnings = dblAverageWeeklyEarnings
		End Set
	End Property

	''' <summary>
	''' Negative amounts and NaN are stored like any other Double, here and in the opt-out
	''' properties that follow.
	''' </summary>
	Public Property OptOutEeContributions() As Double
		Get
			OptOutEeContributions = mdblOptOutEeContributions
		End Get
		Set(ByVal dblOptOutEeContributions As Double)
			mdblOptOutEeContributions = dblOptOutEeContributions
		End Set
	End Property

	Public Property OptOutErContribs() As Double
		Get
			OptOutErContribs = mdblOptOutErContribs
		End Get
		Set(ByVal dblOptOutErContribs As Double)
			mdblOptOutErContribs = dblOptOutErContribs
		End Set
	End Property

	Public Property OptOutAVCContributions() As Double
		Get
			OptOutAVCContributions = mdblOptOutAVCContributions
		End Get
		Set(ByVal dblOptOutAVCContributions As Double)
			mdblOptOutAVCContributions = dblOptOutAVCContributions
		End Set
	End Property

	Public Property OptOutGovContributions() As Double
		Get
			OptOutGovContributions = mdblOptOutGovContributions
		End Get
		Set(ByVal dblOptOutGovContributions As Double)
			mdblOptOutGovContributions = dblOptOutGovContributions
		End Set
	End Property

	Public Property OptOutEeSalSac() As Double
		Get
			OptOutEeSalSac = mdblOptOutEeSalSac
		End Get
		Set(ByVal dblOptOutEeSalSac As Double)
			mdblOptOutEeSalSac = dblOptOutEeSalSac
		End Set
	End Property

	Public Property OptOutSalSacAVC() As Double
		Get
			OptOutSalSacAVC = mdblOptOutSalSacAVC
		End Get
		Set(ByVal dblOptOutSalSacAVC As Double)
			mdblOptOutSalSacAVC = dblOptOutSalSacAVC
		End Set
	End Property

	Public Property OptOutErNICSaving() As Double
		Get
			OptOutErNICSaving = mdblOptOutErNICSaving
		End Get
		Set(ByVal dblOptOutErNICSaving As Double)
			mdblOptOutErNICSaving = dblOptOutErNICSaving
		End Set
	End Property

	Public Property OptOutErNICReinvestment() As Double
		Get
			OptOutErNICReinvestment = mdblOptOutErNICReinvestment
		End Get
		Set(ByVal dblOptOutErNICReinvestment As Double)
			mdblOptOutErNICReinvestment = dblOptOutErNICReinvestment
		End Set
	End Property

	Public Property QualifyingEarnings() As Double
		Get
			QualifyingEarnings = mdblQualifyingEarnings
		End Get
		Set(ByVal dblQualifyingEarnings As Double)
			mdblQualifyingEarnings = dblQualifyingEarnings
		End Set
	End Property

	''' <summary>
	''' This company key is read and written independently of every other field.
	''' </summary>
	Public Property LastYearsFKCompany() As Long
		Get
			LastYearsFKCompany = mlngLastYearsFKCompany
		End Get
		Set(ByVal lngLastYearsFKCompany As Long)
			mlngLastYearsFKCompany = lngLastYearsFKCompany
		End Set
	End Property

	''' <summary>
	''' Like FKEmployee, this key is only stored and returned. Setting one employee key leaves the
	''' other as it was.
	''' </summary>
	Public Property LastYearsFKEmployee() As Long
		Get
			LastYearsFKEmployee = mlngLastYearsFKEmployee
		End Get
		Set(ByVal lngLastYearsFKEmployee As Long)
			mlngLastYearsFKEmployee = lngLastYearsFKEmployee
		End Set
	End Property

End Class
