' Holds two Integer fields and four Double fields, each of which is read and written directly
' through its property with no checks. clsEndOfYearPayAEOs.Add creates blank instances, stores
' them in its Collection and returns them to be filled in.
Option Strict Off
Option Explicit On

''' <summary>
''' COM clients create the class by this ProgId string.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsEndOfYearPayAEO_NET.clsEndOfYearPayAEO")> Public Class clsEndOfYearPayAEO
	
	'*************************************************************
	'* Name:             clsEndOfYearPayAEO
	'* Created:          Dec 14 2004
	'*************************************************************
	
	Private Const mstr_MODULE_NAME As String = "clsEndOfYearPayAEO"
	
	''' <summary>
	''' These fields are 32-bit Integer, so an implicitly converted Long above 2,147,483,647 throws
	''' an OverflowException.
	''' </summary>
	Private mlngPKEndOfYearPayAEO As Integer
	Private mlngFKEmployeeAEO As Integer
	''' <summary>
	''' All four amounts start at 0 and accept negative values, and as Doubles a value such as 0.1
	''' is held only approximately.
	''' </summary>
	Private mdblBFLoanAmount As Double
	Private mdblBFLoanDeduction As Double
	Private mdblCFDeficitAmount As Double
	Private mdblCFPERAmount As Double
	
    Public Property PKEndOfYearPayAEO() As Integer
        Get
            PKEndOfYearPayAEO = mlngPKEndOfYearPayAEO
        End Get
        Set(ByVal Value As Integer)
            mlngPKEndOfYearPayAEO = Value
        End Set
    End Property
    Public Property FKEmployeeAEO() As Integer
        Get
            FKEmployeeAEO = mlngFKEmployeeAEO
        End Get
        Set(ByVal Value As Integer)
            mlngFKEmployeeAEO = Value
        End Set
    End Property
	
    Public Property BFLoanAmount() As Double
        Get
            BFLoanAmount = mdblBFLoanAmount
        End Get
        Set(ByVal Value As Double)
            mdblBFLoanAmount = Value
        End Set
    End Property
	
    Public Property BFLoanDeduction() As Double
        Get
            BFLoanDeduction = mdblBFLoanDeduction
        End Get
        Set(ByVal Value As Double)
            mdblBFLoanDeduction = Value
        End Set
    End Property
	
    Public Property CFDeficitAmount() As Double
        Get
            CFDeficitAmount = mdblCFDeficitAmount
        End Get
        Set(ByVal Value As Double)
            mdblCFDeficitAmount = Value
        End Set
    End Property
	
    Public Property CFPERAmount() As Double
        Get
            CFPERAmount = mdblCFPERAmount
        End Get
        Set(ByVal Value As Double)
            mdblCFPERAmount = Value
        End Set
    End Property
End Class
