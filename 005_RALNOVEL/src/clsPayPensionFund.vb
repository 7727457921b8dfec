Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one PayPensionFund row (table tblPayPensionFund):
''' the columns that the migration utility reads, each named as the column without its type
''' prefix, as clsQTACBL fills them. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsPayPensionFund_NET.clsPayPensionFund")> Public Class clsPayPensionFund
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsPayPensionFund"
	
	'Properties
	Private mlngPKPayPensionFund As Integer
	Private mlngFKPensionFund As Integer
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
	
	Public Property FKPensionFund() As Integer
		Get
			FKPensionFund = mlngFKPensionFund
		End Get
		Set(ByVal Value As Integer)
			mlngFKPensionFund = Value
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
