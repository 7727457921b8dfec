Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one PayPensionFund row (table tblPayPensionFund): one property per column, named as the
''' column without its type prefix, as clsQTACBL fills it. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsPayPensionFund_NET.clsPayPensionFund")> Public Class clsPayPensionFund
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsPayPensionFund"
	
	'Properties
	Private mlngPKPayPensionFund As Integer
	Private mlngFKAEGroup As Integer
	Private mlngFKLUPensionSchemeType As Integer
	Private mlngFKPay As Integer
	Private mlngFKPaymentSource As Integer
	Private mlngFKPensionFund As Integer
	Private mblnSubmittedThroughAPI As Boolean
	Private mdblEEContribution As Double
	Private mdblERContribution As Double
	Private mblnAEPension As Boolean
	Private mdblEmpAVCValue As Double
	Private mdblGovPenContribution As Double
	Private mdblMPEE As Double
	Private mdblMPER As Double
	
	Public Property PKPayPensionFund() As Integer
		Get
			PKPayPensionFund = mlngPKPayPensionFund
		End Get
		Set(ByVal Value As Integer)
			mlngPKPayPensionFund = Value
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
	
	Public Property FKLUPensionSchemeType() As Integer
		Get
			FKLUPensionSchemeType = mlngFKLUPensionSchemeType
		End Get
		Set(ByVal Value As Integer)
			mlngFKLUPensionSchemeType = Value
		End Set
	End Property
	
	Public Property FKPay() As Integer
		Get
			FKPay = mlngFKPay
		End Get
		Set(ByVal Value As Integer)
			mlngFKPay = Value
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
	
	Public Property FKPensionFund() As Integer
		Get
			FKPensionFund = mlngFKPensionFund
		End Get
		Set(ByVal Value As Integer)
			mlngFKPensionFund = Value
		End Set
	End Property
	
	Public Property SubmittedThroughAPI() As Boolean
		Get
			SubmittedThroughAPI = mblnSubmittedThroughAPI
		End Get
		Set(ByVal Value As Boolean)
			mblnSubmittedThroughAPI = Value
		End Set
	End Property
	
	Public Property EEContribution() As Double
		Get
			EEContribution = mdblEEContribution
		End Get
		Set(ByVal Value As Double)
			mdblEEContribution = Value
		End Set
	End Property
	
	Public Property ERContribution() As Double
		Get
			ERContribution = mdblERContribution
		End Get
		Set(ByVal Value As Double)
			mdblERContribution = Value
		End Set
	End Property
	
	Public Property AEPension() As Boolean
		Get
			AEPension = mblnAEPension
		End Get
		Set(ByVal Value As Boolean)
			mblnAEPension = Value
		End Set
	End Property
	
	Public Property EmpAVCValue() As Double
		Get
			EmpAVCValue = mdblEmpAVCValue
		End Get
		Set(ByVal Value As Double)
			mdblEmpAVCValue = Value
		End Set
	End Property
	
	Public Property GovPenContribution() As Double
		Get
			GovPenContribution = mdblGovPenContribution
		End Get
		Set(ByVal Value As Double)
			mdblGovPenContribution = Value
		End Set
	End Property
	
	Public Property MPEE() As Double
		Get
			MPEE = mdblMPEE
		End Get
		Set(ByVal Value As Double)
			mdblMPEE = Value
		End Set
	End Property
	
	Public Property MPER() As Double
		Get
			MPER = mdblMPER
		End Get
		Set(ByVal Value As Double)
			mdblMPER = Value
		End Set
	End Property
End Class
