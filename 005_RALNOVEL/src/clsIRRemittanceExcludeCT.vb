' Holds one row of remittance figures as plain fields behind read/write properties, with no logic
' of its own. Instances can be created directly, or through clsIRRemittanceExcludeCTs.Add, which
' stores each new one in its collection and returns it for the caller to fill. Keys and counters
' are stored as Long and amounts as Double. Every setter keeps its value exactly as given, with no
' range, sign or rounding check. Nothing is derived from other fields, so any figures that should
' agree must be kept in step by whoever sets them.
Imports System.Runtime.InteropServices

''' <summary>
''' ProgId sets the name COM clients use to create this class, so changing the string breaks any
''' client that creates it by that name.
''' </summary>
<ProgId("clsTempHolMaint_NET.clsIRRemittanceExcludeCT")>
Public Class clsIRRemittanceExcludeCT

	Private Const mstr_MODULE_NAME As String = "clsIRRemittanceExcludeCT"

	''' <summary>
	''' Key fields are Long, a 64-bit type in Visual Basic .NET. An identifier such as 3,000,000,000
	''' fits here, though it would overflow the Integer keys in clsInvoice.
	''' </summary>
	Private mlngPKReportIRRemittance As Long
	Private mlngFKLUPayFrequency As Long
	Private mlngFKCompany As Long
	Private mlngFKLUTaxYear As Long
	''' <summary>
	''' Section, PayPeriod and SortOrder start at 0 on a new instance and accept any Long, so an
	''' unset value cannot be told apart from one explicitly set to zero.
	''' </summary>
	Private mlngSection As Long
	Private mlngPayPeriod As Long
	Private mlngSortOrder As Long
	''' <summary>
	''' PayPeriodDesc is Nothing until set. Len and comparison with "" in Visual Basic treat that as
	''' empty, but calling .Length on it throws.
	''' </summary>
	Private mstrPayPeriodDesc As String
	''' <summary>
	''' Amounts are binary Double, so sums of money can pick up tiny errors: 0.1 + 0.2 gives
	''' 0.30000000000000004. Round to two places before comparing or storing totals.
	''' </summary>
	Private mdblIncomeTax As Double
	Private mdblSLoan As Double
	Private mdblTaxCredits As Double
	Private mdblNetNic As Double
	''' <summary>
	''' Sickness has only a Rec figure, while maternity, paternity and adoption each have a Rec and
	''' an NIComp figure. They are held separately and never added together here, so each must be
	''' set on its own.
	''' </summary>
	Private mdblSicknessPaymentRec As Double
	Private mdblMaternityPaymentRec As Double
	Private mdblMaternityPaymentNIComp As Double
	Private mdblPaternityPaymentRec As Double
	Private mdblPaternityPaymentNIComp As Double
	Private mdblAdoptionPaymentRec As Double
	Private mdblAdoptionPaymentNIComp As Double
	Private mdblSubContractorTax As Double
	''' <summary>
	''' FKUser sits among the amounts but is a Long key like those at the top of the field list.
	''' </summary>
	Private mlngFKUser As Long
	Private mdblOrdPatPaymentRec As Double
	Private mdblAddPatPaymentRec As Double
	Private mdblOrdPatPaymentNIComp As Double
	Private mdblAddPatPaymentNIComp As Double
	''' <summary>
	''' SSPRec2, NI2 and SSPPaid2 are fields separate from SicknessPaymentRec and NetNic, so setting
	''' one does not change the other.
	''' </summary>
	Private mdblSSPRec2 As Double
	Private mdblNI2 As Double
	Private mdblSSPPaid2 As Double
	Private mdblSharedPLNIComp As Double
	Private mdblSharedPLRec As Double

	''' <summary>
	''' Each getter returns its field by assigning to the property name, the Visual Basic form of
	''' Return. Each setter stores its value unchanged, so a read after a write gives back exactly
	''' what was written.
	''' </summary>
	Public Property PKReportIRRemittance() As Long
		Get
			PKReportIRRemittance = mlngPKReportIRRemittance
		End Get
		Set(ByVal lngPKReportIRRemittance As Long)
			mlngPKReportIRRemittance = lngPKReportIRRemittance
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

	Public Property FKCompany() As Long
		Get
			FKCompany = mlngFKCompany
		End Get
		Set(ByVal lngFKCompany As Long)
			mlngFKCompany = lngFKCompany
		End Set
	End Property

	Public Property FKLUTaxYear() As Long
		Get
			FKLUTaxYear = mlngFKLUTaxYear
		End Get
		Set(ByVal lngFKLUTaxYear As Long)
			mlngFKLUTaxYear = lngFKLUTaxYear
		End Set
	End Property

	Public Property Section() As Long
		Get
			Section = mlngSection
		End Get
		Set(ByVal lngSection As Long)
			mlngSection = lngSection
		End Set
	End Property

	Public Property PayPeriod() As Long
		Get
			PayPeriod = mlngPayPeriod
		End Get
		Set(ByVal lngPayPeriod As Long)
			mlngPayPeriod = lngPayPeriod
		End Set
	End Property

	Public Property SortOrder() As Long
		Get
			SortOrder = mlngSortOrder
		End Get
		Set(ByVal lngSortOrder As Long)
			mlngSortOrder = lngSortOrder
		End Set
	End Property

	Public Property PayPeriodDesc() As String
		Get
			PayPeriodDesc = mstrPayPeriodDesc
		End Get
		Set(ByVal strPayPeriodDesc As String)
			mstrPayPeriodDesc = strPayPeriodDesc
		End Set
	End Property

	''' <summary>
	''' A negative or fractional-penny amount is stored as given; any sign or rounding rule has to
	''' be applied by the caller.
	''' </summary>
	Public Property IncomeTax() As Double
		Get
			IncomeTax = mdblIncomeTax
		End Get
		Set(ByVal dblIncomeTax As Double)
			mdblIncomeTax = dblIncomeTax
		End Set
	End Property

	Public Property SLoan() As Double
		Get
			SLoan = mdblSLoan
		End Get
		Set(ByVal dblSLoan As Double)
			mdblSLoan = dblSLoan
		End Set
	End Property

	Public Property TaxCredits() As Double
		Get
			TaxCredits = mdblTaxCredits
		End Get
		Set(ByVal dblTaxCredits As Double)
			mdblTaxCredits = dblTaxCredits
		End Set
	End Property

	Public Property NetNic() As Double
		Get
			NetNic = mdblNetNic
		End Get
		Set(ByVal dblNetNic As Double)
			mdblNetNic = dblNetNic
		End Set
	End Property

	Public Property SicknessPaymentRec() As Double
		Get
			SicknessPaymentRec = mdblSicknessPaymentRec
		End Get
		Set(ByVal dblSicknessPaymentRec As Double)
			mdblSicknessPaymentRec = dblSicknessPaymentRec
		End Set
	End Property

	Public Property MaternityPaymentRec() As Double
		Get
			MaternityPaymentRec = mdblMaternityPaymentRec
		End Get
		Set(ByVal dblMaternityPaymentRec As Double)
			mdblMaternityPaymentRec = dblMaternityPaymentRec
		End Set
	End Property

	Public Property MaternityPaymentNIComp() As Double
		Get
			MaternityPaymentNIComp = mdblMaternityPaymentNIComp
		End Get
		Set(ByVal dblMaternityPaymentNIComp As Double)
			mdblMaternityPaymentNIComp = dblMaternityPaymentNIComp
		End Set
	End Property

	Public Property PaternityPaymentRec() As Double
		Get
			PaternityPaymentRec = mdblPaternityPaymentRec
		End Get
		Set(ByVal dblPaternityPaymentRec As Double)
			mdblPaternityPaymentRec = dblPaternityPaymentRec
		End Set
	End Property

	Public Property PaternityPaymentNIComp() As Double
		Get
			PaternityPaymentNIComp = mdblPaternityPaymentNIComp
		End Get
		Set(ByVal dblPaternityPaymentNIComp As Double)
			mdblPaternityPaymentNIComp = dblPaternityPaymentNIComp
		End Set
	End Property

	Public Property AdoptionPaymentRec() As Double
		Get
			AdoptionPaymentRec = mdblAdoptionPaymentRec
		End Get
		Set(ByVal dblAdoptionPaymentRec As Double)
			mdblAdoptionPaymentRec = dblAdoptionPaymentRec
		End Set
	End Property

	Public Property AdoptionPaymentNIComp() As Double
		Get
			AdoptionPaymentNIComp = mdblAdoptionPaymentNIComp
		End Get
		Set(ByVal dblAdoptionPaymentNIComp As Double)
			mdblAdoptionPaymentNIComp = dblAdoptionPaymentNIComp
		End Set
	End Property

	Public Property SubContractorTax() As Double
		Get
			SubContractorTax = mdblSubContractorTax
		End Get
		Set(ByVal dblSubContractorTax As Double)
			mdblSubContractorTax = dblSubContractorTax
		End Set
	End Property

	Public Property FKUser() As Long
		Get
			FKUser = mlngFKUser
		End Get
		Set(ByVal lngFKUser As Long)
			mlngFKUser = lngFKUser
		End Set
	End Property

	Public Property OrdPatPaymentRec() As Double
		Get
			OrdPatPaymentRec = mdblOrdPatPaymentRec
		End Get
		Set(ByVal dblOrdPatPaymentRec As Double)
			mdblOrdPatPaymentRec = dblOrdPatPaymentRec
		End Set
	End Property

	Public Property AddPatPaymentRec() As Double
		Get
			AddPatPaymentRec = mdblAddPatPaymentRec
		End Get
		Set(ByVal dblAddPatPaymentRec As Double)
			mdblAddPatPaymentRec = dblAddPatPaymentRec
		End Set
	End Property

	Public Property OrdPatPaymentNIComp() As Double
		Get
			OrdPatPaymentNIComp = mdblOrdPatPaymentNIComp
		End Get
		Set(ByVal dblOrdPatPaymentNIComp As Double)
			mdblOrdPatPaymentNIComp = dblOrdPatPaymentNIComp
		End Set
	End Property

	Public Property AddPatPaymentNIComp() As Double
		Get
			AddPatPaymentNIComp = mdblAddPatPaymentNIComp
		End Get
		Set(ByVal dblAddPatPaymentNIComp As Double)
			mdblAddPatPaymentNIComp = dblAddPatPaymentNIComp
		End Set
	End Property

	Public Property SSPRec2() As Double
		Get
			SSPRec2 = mdblSSPRec2
		End Get
		Set(ByVal dblSSPRec2 As Double)
			mdblSSPRec2 = dblSSPRec2
		End Set
	End Property

	Public Property NI2() As Double
		Get
			NI2 = mdblNI2
		End Get
		Set(ByVal dblNI2 As Double)
			mdblNI2 = dblNI2
		End Set
	End Property

	Public Property SSPPaid2() As Double
		Get
			SSPPaid2 = mdblSSPPaid2
		End Get
		Set(ByVal dblSSPPaid2 As Double)
			mdblSSPPaid2 = dblSSPPaid2
		End Set
	End Property

	Public Property SharedPLNIComp() As Double
		Get
			SharedPLNIComp = mdblSharedPLNIComp
		End Get
		Set(ByVal dblSharedPLNIComp As Double)
			mdblSharedPLNIComp = dblSharedPLNIComp
		End Set
	End Property

	''' <summary>
	''' SharedPLRec works like the other Rec properties: it is not combined with SharedPLNIComp or
	''' with any total.
	''' </summary>
	Public Property SharedPLRec() As Double
		Get
			SharedPLRec = mdblSharedPLRec
		End Get
		Set(ByVal dblSharedPLRec As Double)
			mdblSharedPLRec = dblSharedPLRec
		End Set
	End Property

End Class
