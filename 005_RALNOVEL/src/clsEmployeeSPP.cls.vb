' Has the same property-bag shape as clsEmployeeSMP, and clsEmployeeSPPs.Add creates its blank
' instances. Compared with clsEmployeeSMP, it adds Adoption, MatchNotified and SC3Provided and
' lacks PRIstart, MAPaid and LatestWeekNo. Its PK, FK and BasicAdjustment fields are 32-bit
' Integer rather than Long.
Option Strict Off
Option Explicit On

''' <summary>
''' This ProgId string is the name COM clients use to create the class, so renaming it changes how
''' they must create it.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsEmployeeSPP_NET.clsEmployeeSPP")> Public Class clsEmployeeSPP
	
	'******************************************************************************
	'Description: clsEmployeeSPP
	'Created 01 December 2004
	'******************************************************************************
	
	Private Const mstr_MODULE_NAME As String = "clsEmployeeSPP"
	
	''' <summary>
	''' Under Option Strict Off, an assigned Long is converted implicitly, and any value above
	''' 2,147,483,647 throws an OverflowException.
	''' </summary>
	Private mlngPKEmployeeSPP As Integer
	Private mlngFKEmployee As Integer
	''' <summary>
	''' Boolean fields start False and date fields start at Date's default, so a new instance
	''' reports Adoption and StillBirth as False until they are set.
	''' </summary>
	Private mblnAdoption As Boolean
    Private mdtmMatchNotified As Date
    Private mdtmExpectedDate As Date
    Private mdtmActualDate As Date
	Private mblnStillBirth As Boolean
    Private mdtmNotifiedLeaveStart As Date
    Private mdtmSPPStop As Date
	''' <summary>
	''' An assigned Double is rounded to even, so 2.5 becomes 2 and 2.6 becomes 3.
	''' </summary>
	Private mlngBasicAdjustment As Integer
	''' <summary>
	''' AverageWeeklyEarnings and LEL are binary Doubles, so sums of such values can differ in their
	''' last decimal places.
	''' </summary>
	Private mdblAverageWeeklyEarnings As Double
	Private mblnSC3Provided As Boolean
	Private mdblLEL As Double
	
    Public Property PKEmployeeSPP() As Integer
        Get
            PKEmployeeSPP = mlngPKEmployeeSPP
        End Get
        Set(ByVal Value As Integer)
            mlngPKEmployeeSPP = Value
        End Set
    End Property
	' FKEmployee
	
    Public Property FKEmployee() As Integer
        Get
            FKEmployee = mlngFKEmployee
        End Get
        Set(ByVal Value As Integer)
            mlngFKEmployee = Value
        End Set
    End Property
	'  Adoption
	
    Public Property Adoption() As Boolean
        Get
            Adoption = mblnAdoption
        End Get
        Set(ByVal Value As Boolean)
            mblnAdoption = Value
        End Set
    End Property
	' MatchNotified
	
    Public Property MatchNotified() As Date
        Get
            MatchNotified = mdtmMatchNotified
        End Get
        Set(ByVal Value As Date)
            mdtmMatchNotified = Value
        End Set
    End Property
	' ExpectedDate
	
    Public Property ExpectedDate() As Date
        Get
            ExpectedDate = mdtmExpectedDate
        End Get
        Set(ByVal Value As Date)
            mdtmExpectedDate = Value
        End Set
    End Property
	
	' ActualDate
    Public Property ActualDate() As Date
        Get
            ActualDate = mdtmActualDate
        End Get
        Set(ByVal Value As Date)
            mdtmActualDate = Value
        End Set
    End Property
	' StillBirth
	
    Public Property StillBirth() As Boolean
        Get
            StillBirth = mblnStillBirth
        End Get
        Set(ByVal Value As Boolean)
            mblnStillBirth = Value
        End Set
    End Property
	
	' NotifiedLeaveStart
	
    Public Property NotifiedLeaveStart() As Date
        Get
            NotifiedLeaveStart = mdtmNotifiedLeaveStart
        End Get
        Set(ByVal Value As Date)
            mdtmNotifiedLeaveStart = Value
        End Set
    End Property
	' SPPStop
	
    Public Property SPPStop() As Date
        Get
            SPPStop = mdtmSPPStop
        End Get
        Set(ByVal Value As Date)
            mdtmSPPStop = Value
        End Set
    End Property
	
	' BasicAdjustment
    Public Property BasicAdjustment() As Integer
        Get
            BasicAdjustment = mlngBasicAdjustment
        End Get
        Set(ByVal Value As Integer)
            ' VB is case-insensitive, so lowercase value is the same setter parameter as Value.
            mlngBasicAdjustment = value
        End Set
    End Property
	' AverageWeeklyEarnings
	
    Public Property AverageWeeklyEarnings() As Double
        Get
            AverageWeeklyEarnings = mdblAverageWeeklyEarnings
        End Get
        Set(ByVal Value As Double)
            mdblAverageWeeklyEarnings = value
        End Set
    End Property
	' SC3Provided
	
    Public Property SC3Provided() As Boolean
        Get
            SC3Provided = mblnSC3Provided
        End Get
        Set(ByVal Value As Boolean)
            mblnSC3Provided = Value
        End Set
    End Property
	' LEL
    Public Property LEL() As Double
        Get
            LEL = mdblLEL
        End Get
        Set(ByVal Value As Double)
            ' This setter stores any Double, including zero or negative values, and applies no
            ' range check.
            mdblLEL = Value
        End Set
    End Property
End Class
