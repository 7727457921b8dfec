Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one EmployeeSharedPL row (table tblEmployeeSharedPL):
''' the columns that the migration utility reads, each named as the column without its type
''' prefix, as clsQTACBL fills them. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsEmployeeSharedPL_NET.clsEmployeeSharedPL")> Public Class clsEmployeeSharedPL
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsEmployeeSharedPL"
	
	'Properties
	Private mlngPKEmployeeSharedPL As Integer
	Private mlngFKEmployee As Integer
	Private mlngFKPartnerDetails As Integer
	Private mlngFKRTILog As Integer
	Private mdtmLeaveStartDate As Date
	Private mdtmLeaveStopDate As Date
	
	Public Property PKEmployeeSharedPL() As Integer
		Get
			PKEmployeeSharedPL = mlngPKEmployeeSharedPL
		End Get
		Set(ByVal Value As Integer)
			mlngPKEmployeeSharedPL = Value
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
	
	Public Property FKPartnerDetails() As Integer
		Get
			FKPartnerDetails = mlngFKPartnerDetails
		End Get
		Set(ByVal Value As Integer)
			mlngFKPartnerDetails = Value
		End Set
	End Property
	
	Public Property FKRTILog() As Integer
		Get
			FKRTILog = mlngFKRTILog
		End Get
		Set(ByVal Value As Integer)
			mlngFKRTILog = Value
		End Set
	End Property
	
	Public Property LeaveStartDate() As Date
		Get
			LeaveStartDate = mdtmLeaveStartDate
		End Get
		Set(ByVal Value As Date)
			mdtmLeaveStartDate = Value
		End Set
	End Property
	
	Public Property LeaveStopDate() As Date
		Get
			LeaveStopDate = mdtmLeaveStopDate
		End Get
		Set(ByVal Value As Date)
			mdtmLeaveStopDate = Value
		End Set
	End Property
End Class
