Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one EmployeePensionFund row (table tblEmployeePensionFund):
''' every column of the table, each named as the column without its type prefix, as clsQTACBL
''' fills them. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsEmployeePensionFund_NET.clsEmployeePensionFund")> Public Class clsEmployeePensionFund
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsEmployeePensionFund"
	
	'Properties
	Private mlngPKEmployeePensionFund As Integer
	''' <summary>
	''' The foreign-key fields hold keys only as numbers starting at 0. None of them is checked
	''' against the row it names, and a stored 0 is indistinguishable from a field that was never
	''' set.
	''' </summary>
	Private mlngFKAEGroup As Integer
	Private mlngFKEmployee As Integer
	Private mlngFKLUPensionSchemeType As Integer
	Private mlngFKPaymentSource As Integer
	Private mlngFKPensionFund As Integer
	''' <summary>
	''' The Boolean flags start False and are independent of each other, so a record can have both
	''' MainPension and OptedOut True, or AEPension False with FKAEGroup set; the class enforces no
	''' combination.
	''' </summary>
	Private mblnAEPension As Boolean
	Private mblnDBTransitionalPeriod As Boolean
	Private mblnEeAVCPercentage As Boolean
	Private mblnEmployeePercentage As Boolean
	Private mblnEmployerPaysEeNIRebate As Boolean
	''' <summary>
	''' EmployerPercentage and EmployeePercentage are flags stored apart from the ErPercent and
	''' EePercent amounts; setting a flag does not rescale or clear the matching Double.
	''' </summary>
	Private mblnEmployerPercentage As Boolean
	Private mblnLimits As Boolean
	Private mblnMainPension As Boolean
	Private mblnOptedOut As Boolean
	Private mblnSalaryExchange As Boolean
	''' <summary>
	''' The Double fields start at 0 and take any value the caller gives, including negatives, NaN
	''' or infinities, since no setter range-checks.
	''' </summary>
	Private mdblEEPerAVCValue As Double
	Private mdblEePercent As Double
	Private mdblEmpAVCValue As Double
	Private mdblErNICReinvestment As Double
	Private mdblErPercent As Double
	Private mdblMPEE As Double
	Private mdblMPER As Double
	''' <summary>
	''' PensionEndDate keeps Date.MinValue, midnight on 1 January of year 1, until set, and setting
	''' it to Nothing gives the same value, so that date is the only sign of an absent end date.
	''' </summary>
	Private mdtmPensionEndDate As Date
	''' <summary>
	''' OptIn is an Integer while OptedOut is a Boolean; the two are separate fields and nothing
	''' here keeps them consistent.
	''' </summary>
	Private mlngOptIn As Integer
	Private mlngPenNo As Integer
	''' <summary>
	''' WPKEmployeePensionFund is a separate Integer from PKEmployeePensionFund; setting either
	''' leaves the other unchanged.
	''' </summary>
	Private mlngWPKEmployeePensionFund As Integer
	''' <summary>
	''' enmPortalRowStatus holds a plain Integer, so any number is accepted, not just members of an
	''' enumeration.
	''' </summary>
	Private mlngenmPortalRowStatus As Integer
	''' <summary>
	''' EmployeeSchemeRef starts as Nothing rather than an empty string.
	''' </summary>
	Private mstrEmployeeSchemeRef As String
	
	Public Property PKEmployeePensionFund() As Integer
		Get
			PKEmployeePensionFund = mlngPKEmployeePensionFund
		End Get
		Set(ByVal Value As Integer)
			mlngPKEmployeePensionFund = Value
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
	
	Public Property FKEmployee() As Integer
		Get
			FKEmployee = mlngFKEmployee
		End Get
		Set(ByVal Value As Integer)
			mlngFKEmployee = Value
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
	
	Public Property AEPension() As Boolean
		Get
			AEPension = mblnAEPension
		End Get
		Set(ByVal Value As Boolean)
			mblnAEPension = Value
		End Set
	End Property
	
	Public Property DBTransitionalPeriod() As Boolean
		Get
			DBTransitionalPeriod = mblnDBTransitionalPeriod
		End Get
		Set(ByVal Value As Boolean)
			mblnDBTransitionalPeriod = Value
		End Set
	End Property
	
	''' <summary>
	''' Getters here assign to the property name, which fills the implicit return variable, so each
	''' returns its backing field exactly as last stored.
	''' </summary>
	Public Property EeAVCPercentage() As Boolean
		Get
			EeAVCPercentage = mblnEeAVCPercentage
		End Get
		Set(ByVal Value As Boolean)
			mblnEeAVCPercentage = Value
		End Set
	End Property
	
	Public Property EmployeePercentage() As Boolean
		Get
			EmployeePercentage = mblnEmployeePercentage
		End Get
		Set(ByVal Value As Boolean)
			mblnEmployeePercentage = Value
		End Set
	End Property
	
	Public Property EmployerPaysEeNIRebate() As Boolean
		Get
			EmployerPaysEeNIRebate = mblnEmployerPaysEeNIRebate
		End Get
		Set(ByVal Value As Boolean)
			mblnEmployerPaysEeNIRebate = Value
		End Set
	End Property
	
	Public Property EmployerPercentage() As Boolean
		Get
			EmployerPercentage = mblnEmployerPercentage
		End Get
		Set(ByVal Value As Boolean)
			mblnEmployerPercentage = Value
		End Set
	End Property
	
	Public Property Limits() As Boolean
		Get
			Limits = mblnLimits
		End Get
		Set(ByVal Value As Boolean)
			mblnLimits = Value
		End Set
	End Property
	
	Public Property MainPension() As Boolean
		Get
			MainPension = mblnMainPension
		End Get
		Set(ByVal Value As Boolean)
			mblnMainPension = Value
		End Set
	End Property
	
	Public Property OptedOut() As Boolean
		Get
			OptedOut = mblnOptedOut
		End Get
		Set(ByVal Value As Boolean)
			mblnOptedOut = Value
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
	
	Public Property EEPerAVCValue() As Double
		Get
			EEPerAVCValue = mdblEEPerAVCValue
		End Get
		Set(ByVal Value As Double)
			mdblEEPerAVCValue = Value
		End Set
	End Property
	
	Public Property EePercent() As Double
		Get
			EePercent = mdblEePercent
		End Get
		Set(ByVal Value As Double)
			mdblEePercent = Value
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
	
	Public Property ErNICReinvestment() As Double
		Get
			ErNICReinvestment = mdblErNICReinvestment
		End Get
		Set(ByVal Value As Double)
			mdblErNICReinvestment = Value
		End Set
	End Property
	
	Public Property ErPercent() As Double
		Get
			ErPercent = mdblErPercent
		End Get
		Set(ByVal Value As Double)
			mdblErPercent = Value
		End Set
	End Property
	
	''' <summary>
	''' MPEE and MPER are Doubles set directly; nothing derives them from EePercent or ErPercent.
	''' </summary>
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
	
	Public Property PensionEndDate() As Date
		Get
			PensionEndDate = mdtmPensionEndDate
		End Get
		Set(ByVal Value As Date)
			mdtmPensionEndDate = Value
		End Set
	End Property
	
	Public Property OptIn() As Integer
		Get
			OptIn = mlngOptIn
		End Get
		Set(ByVal Value As Integer)
			mlngOptIn = Value
		End Set
	End Property
	
	Public Property PenNo() As Integer
		Get
			PenNo = mlngPenNo
		End Get
		Set(ByVal Value As Integer)
			mlngPenNo = Value
		End Set
	End Property
	
	Public Property WPKEmployeePensionFund() As Integer
		Get
			WPKEmployeePensionFund = mlngWPKEmployeePensionFund
		End Get
		Set(ByVal Value As Integer)
			mlngWPKEmployeePensionFund = Value
		End Set
	End Property
	
	''' <summary>
	''' Unlike the other properties, this name keeps a prefix, enm, so callers reference it by
	''' exactly this spelling, though case does not matter in Visual Basic.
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
	''' Assigning Nothing here leaves Nothing stored, while the Integer, Double and Boolean
	''' properties in this class turn Nothing into 0 or False.
	''' </summary>
	Public Property EmployeeSchemeRef() As String
		Get
			EmployeeSchemeRef = mstrEmployeeSchemeRef
		End Get
		Set(ByVal Value As String)
			mstrEmployeeSchemeRef = Value
		End Set
	End Property
End Class
