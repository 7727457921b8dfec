Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one PaySick row (table tblPaySick):
''' the columns that the migration utility reads, each named as the column without its type
''' prefix, as clsQTACBL fills them. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsPaySick_NET.clsPaySick")> Public Class clsPaySick
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsPaySick"
	
	'Properties
	Private mlngPKPaySick As Integer
	''' <summary>
	''' Until a caller sets them, fields keep the language defaults: 0 for the Integer and Double
	''' fields, False for mblnSSPNotDue, Nothing for mstrSSPNotDueReason, and Date.MinValue
	''' (midnight, 1 January of year 1) for each Date field.
	''' </summary>
	Private mdblAverageWeeklyEarnings As Double
	Private mdtmEndPIW As Date
	Private mlngQualifyingDays As Integer
	Private mdtmSickEndDate As Date
	Private mdblSickHours As Double
	Private mdtmSickStartDate As Date
	Private mdblSSPDue As Double
	Private mblnSSPNotDue As Boolean
	''' <summary>
	''' Starts as Nothing, so Len on an unset reason gives 0.
	''' </summary>
	Private mstrSSPNotDueReason As String
	Private mdtmStartPIW As Date
	Private mlngTotalNumberOfWeeks As Integer
	Private mlngTotalWaitingDays As Integer
	Private mlngWaitingDays As Integer
	Private mlngFKPay As Integer
	
	''' <summary>
	''' A record made by clsPaySicks.Add reads 0 here until it is assigned. The key given to Add is
	''' a separate string and is never taken from this property.
	''' </summary>
	Public Property PKPaySick() As Integer
		Get
			PKPaySick = mlngPKPaySick
		End Get
		Set(ByVal Value As Integer)
			mlngPKPaySick = Value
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
	
	''' <summary>
	''' Returns the Date exactly as last assigned, time of day included. Nothing compares it with
	''' StartPIW, so an end before the start is kept unchanged.
	''' </summary>
	Public Property EndPIW() As Date
		Get
			EndPIW = mdtmEndPIW
		End Get
		Set(ByVal Value As Date)
			mdtmEndPIW = Value
		End Set
	End Property
	
	Public Property QualifyingDays() As Integer
		Get
			QualifyingDays = mlngQualifyingDays
		End Get
		Set(ByVal Value As Integer)
			mlngQualifyingDays = Value
		End Set
	End Property
	
	''' <summary>
	''' Stored apart from SickStartDate, the same way EndPIW is stored apart from StartPIW.
	''' </summary>
	Public Property SickEndDate() As Date
		Get
			SickEndDate = mdtmSickEndDate
		End Get
		Set(ByVal Value As Date)
			mdtmSickEndDate = Value
		End Set
	End Property
	
	Public Property SickHours() As Double
		Get
			SickHours = mdblSickHours
		End Get
		Set(ByVal Value As Double)
			mdblSickHours = Value
		End Set
	End Property
	
	Public Property SickStartDate() As Date
		Get
			SickStartDate = mdtmSickStartDate
		End Get
		Set(ByVal Value As Date)
			mdtmSickStartDate = Value
		End Set
	End Property
	
	''' <summary>
	''' Kept apart from SSPNotDue, so this can hold a non-zero amount while that flag is True.
	''' </summary>
	Public Property SSPDue() As Double
		Get
			SSPDue = mdblSSPDue
		End Get
		Set(ByVal Value As Double)
			mdblSSPDue = Value
		End Set
	End Property
	
	''' <summary>
	''' Setting this flag leaves SSPNotDueReason untouched, so a reason stays after the flag goes
	''' back to False.
	''' </summary>
	Public Property SSPNotDue() As Boolean
		Get
			SSPNotDue = mblnSSPNotDue
		End Get
		Set(ByVal Value As Boolean)
			mblnSSPNotDue = Value
		End Set
	End Property
	
	Public Property SSPNotDueReason() As String
		Get
			SSPNotDueReason = mstrSSPNotDueReason
		End Get
		Set(ByVal Value As String)
			mstrSSPNotDueReason = Value
		End Set
	End Property
	
	Public Property StartPIW() As Date
		Get
			StartPIW = mdtmStartPIW
		End Get
		Set(ByVal Value As Date)
			mdtmStartPIW = Value
		End Set
	End Property
	
	Public Property TotalNumberOfWeeks() As Integer
		Get
			TotalNumberOfWeeks = mlngTotalNumberOfWeeks
		End Get
		Set(ByVal Value As Integer)
			mlngTotalNumberOfWeeks = Value
		End Set
	End Property
	
	''' <summary>
	''' Stored apart from WaitingDays and QualifyingDays; none of these three is worked out from the
	''' others.
	''' </summary>
	Public Property TotalWaitingDays() As Integer
		Get
			TotalWaitingDays = mlngTotalWaitingDays
		End Get
		Set(ByVal Value As Integer)
			mlngTotalWaitingDays = Value
		End Set
	End Property
	
	Public Property WaitingDays() As Integer
		Get
			WaitingDays = mlngWaitingDays
		End Get
		Set(ByVal Value As Integer)
			mlngWaitingDays = Value
		End Set
	End Property
	
	''' <summary>
	''' Declared last but works like the other Integer properties: 0 until it is assigned.
	''' </summary>
	Public Property FKPay() As Integer
		Get
			FKPay = mlngFKPay
		End Get
		Set(ByVal Value As Integer)
			mlngFKPay = Value
		End Set
	End Property
End Class
