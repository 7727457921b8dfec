' Holds a set of values as a plain property bag. Every property reads or writes its own private
' field with no checks or side effects, so a caller gets back exactly what it stored, and
' properties can be set in any order. clsEmployeeSMPs.Add creates blank instances, puts them in
' its Collection and returns them for the caller to fill in.
Option Strict Off
Option Explicit On

''' <summary>
''' COM clients create this class by this ProgId string, whose prefix differs from the class name,
''' so callers must use the string exactly as written.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsEmployeeSMP")> Public Class clsEmployeeSMP
	
	'*************************************************************
	'* Name:             clsEmployeeSMP
	'* Description:      Object to store information about EmployeeSMP table
	'* Created:          18/09/2006
	'*************************************************************
	
	Private Const mstr_MODULE_NAME As String = "clsEmployeeSMP"
	
	
	''' <summary>
	''' The PK and FK fields are 64-bit Long, unlike the Integer ones in clsEmployeeSPP; copying a
	''' value above 2,147,483,647 into an Integer throws an OverflowException.
	''' </summary>
	Private mlngPKEmployeeSMP As Long
	Private mlngFKEmployee As Long
	''' <summary>
	''' Date fields read as Date's default value until they are set, and nothing here records
	''' whether a date was ever assigned.
	''' </summary>
	Private mdtmExpectedDate As Date
	Private mdtmActualDate As Date
	Private mblnStillBirth As Boolean
	Private mdtmPRIstart As Date
	Private mdtmNotifiedLeaveStart As Date
	Private mdtmSMPStop As Date
	''' <summary>
	''' MAPaid, AverageWeeklyEarnings and LEL are binary Doubles, so a value such as 0.1 is stored
	''' only approximately.
	''' </summary>
	Private mdblMAPaid As Double
	''' <summary>
	''' With Option Strict Off, a Double assigned here is rounded to even, so 2.5 becomes 2 and 3.5
	''' becomes 4.
	''' </summary>
	Private mlngBasicAdjustment As Long
	Private mdblAverageWeeklyEarnings As Double
	Private mblnMATB1Provided As Boolean
	Private mdblLEL As Double
	Private mlngLatestWeekNo As Long
	
    Public Property PKEmployeeSMP() As Long
        Get
            PKEmployeeSMP = mlngPKEmployeeSMP
        End Get
        Set(ByVal Value As Long)
            mlngPKEmployeeSMP = Value
        End Set
    End Property
	
    Public Property FKEmployee() As Long
        Get
            FKEmployee = mlngFKEmployee
        End Get
        Set(ByVal Value As Long)
            mlngFKEmployee = Value
        End Set
    End Property
	
    Public Property ExpectedDate() As Date
        Get
            ExpectedDate = mdtmExpectedDate
        End Get
        Set(ByVal Value As Date)
            mdtmExpectedDate = Value
        End Set
    End Property
	
    Public Property ActualDate() As Date
        Get
            ActualDate = mdtmActualDate
        End Get
        Set(ByVal Value As Date)
            mdtmActualDate = Value
        End Set
    End Property
	
    Public Property StillBirth() As Boolean
        Get
            StillBirth = mblnStillBirth
        End Get
        Set(ByVal Value As Boolean)
            mblnStillBirth = Value
        End Set
    End Property
	
    Public Property PRIstart() As Date
        Get
            PRIstart = mdtmPRIstart
        End Get
        Set(ByVal Value As Date)
            mdtmPRIstart = Value
        End Set
    End Property
	
    Public Property NotifiedLeaveStart() As Date
        Get
            NotifiedLeaveStart = mdtmNotifiedLeaveStart
        End Get
        Set(ByVal Value As Date)
            mdtmNotifiedLeaveStart = Value
        End Set
    End Property
	
    Public Property SMPStop() As Date
        Get
            SMPStop = mdtmSMPStop
        End Get
        Set(ByVal Value As Date)
            mdtmSMPStop = Value
        End Set
    End Property
	
    Public Property MAPaid() As Double
        Get
            MAPaid = mdblMAPaid
        End Get
        Set(ByVal Value As Double)
            mdblMAPaid = Value
        End Set
    End Property
	
    Public Property BasicAdjustment() As Long
        Get
            BasicAdjustment = mlngBasicAdjustment
        End Get
        Set(ByVal Value As Long)
            mlngBasicAdjustment = Value
        End Set
    End Property
	
    Public Property AverageWeeklyEarnings() As Double
        Get
            AverageWeeklyEarnings = mdblAverageWeeklyEarnings
        End Get
        Set(ByVal Value As Double)
            mdblAverageWeeklyEarnings = Value
        End Set
    End Property
	
    Public Property MATB1Provided() As Boolean
        Get
            MATB1Provided = mblnMATB1Provided
        End Get
        Set(ByVal Value As Boolean)
            mblnMATB1Provided = Value
        End Set
    End Property
	
    Public Property LEL() As Double
        Get
            LEL = mdblLEL
        End Get
        Set(ByVal Value As Double)
            mdblLEL = Value
        End Set
    End Property

    ''' <summary>
    ''' Any value is kept, including zero or negative week numbers, because no range is enforced.
    ''' </summary>
    Public Property LatestWeekNo() As Long
        Get
            LatestWeekNo = mlngLatestWeekNo
        End Get
        Set(ByVal Value As Long)
            mlngLatestWeekNo = Value
        End Set
    End Property
End Class
