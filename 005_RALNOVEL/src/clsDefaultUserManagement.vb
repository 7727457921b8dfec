Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one DefaultUserManagement row (table tblDefaultUserManagement):
''' every column of the table, each named as the column without its type prefix, as clsQTACBL
''' fills them. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsDefaultUserManagement_NET.clsDefaultUserManagement")> Public Class clsDefaultUserManagement
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsDefaultUserManagement"
	
	'Properties
	Private mlngPKDefaultUserManagement As Integer
	''' <summary>
	''' The thirteen Boolean fields from here to mblnAllowPayrollMode all start as False, so a
	''' record that was never filled has every flag off.
	''' </summary>
	Private mblnChangeEmployee As Boolean
	Private mblnDeleteEmployee As Boolean
	Private mblnViewEmployee As Boolean
	Private mblnBackProcessEmployee As Boolean
	Private mblnChangeCompany As Boolean
	Private mblnViewCompany As Boolean
	Private mblnCreateCompanies As Boolean
	''' <summary>
	''' Supervisor is stored as a plain flag like the rest; nothing in this class makes it imply or
	''' override any other flag.
	''' </summary>
	Private mblnSupervisor As Boolean
	Private mblnFBI As Boolean
	Private mblnBackupAllowed As Boolean
	Private mblnShowReportSelection As Boolean
	Private mblnHideBulletinMsg As Boolean
	Private mblnAllowPayrollMode As Boolean
	
	''' <summary>
	''' The key starts at 0 and the setter accepts any Integer, so 0 is the only sign that no value
	''' was assigned.
	''' </summary>
	Public Property PKDefaultUserManagement() As Integer
		Get
			PKDefaultUserManagement = mlngPKDefaultUserManagement
		End Get
		Set(ByVal Value As Integer)
			mlngPKDefaultUserManagement = Value
		End Set
	End Property
	
	''' <summary>
	''' Each flag property below only reads or replaces its field; the flags are independent, so
	''' setting ChangeEmployee does not also set ViewEmployee, and any such rule must be kept by the
	''' caller.
	''' </summary>
	Public Property ChangeEmployee() As Boolean
		Get
			ChangeEmployee = mblnChangeEmployee
		End Get
		Set(ByVal Value As Boolean)
			mblnChangeEmployee = Value
		End Set
	End Property
	
	''' <summary>
	''' Nothing links DeleteEmployee to ViewEmployee or ChangeEmployee; a record with only this flag
	''' True is stored as is.
	''' </summary>
	Public Property DeleteEmployee() As Boolean
		Get
			DeleteEmployee = mblnDeleteEmployee
		End Get
		Set(ByVal Value As Boolean)
			mblnDeleteEmployee = Value
		End Set
	End Property
	
	Public Property ViewEmployee() As Boolean
		Get
			ViewEmployee = mblnViewEmployee
		End Get
		Set(ByVal Value As Boolean)
			mblnViewEmployee = Value
		End Set
	End Property
	
	Public Property BackProcessEmployee() As Boolean
		Get
			BackProcessEmployee = mblnBackProcessEmployee
		End Get
		Set(ByVal Value As Boolean)
			mblnBackProcessEmployee = Value
		End Set
	End Property
	
	Public Property ChangeCompany() As Boolean
		Get
			ChangeCompany = mblnChangeCompany
		End Get
		Set(ByVal Value As Boolean)
			mblnChangeCompany = Value
		End Set
	End Property
	
	Public Property ViewCompany() As Boolean
		Get
			ViewCompany = mblnViewCompany
		End Get
		Set(ByVal Value As Boolean)
			mblnViewCompany = Value
		End Set
	End Property
	
	Public Property CreateCompanies() As Boolean
		Get
			CreateCompanies = mblnCreateCompanies
		End Get
		Set(ByVal Value As Boolean)
			mblnCreateCompanies = Value
		End Set
	End Property
	
	Public Property Supervisor() As Boolean
		Get
			Supervisor = mblnSupervisor
		End Get
		Set(ByVal Value As Boolean)
			mblnSupervisor = Value
		End Set
	End Property
	
	''' <summary>
	''' The property holds a Boolean with no further rule attached by this class.
	''' </summary>
	Public Property FBI() As Boolean
		Get
			FBI = mblnFBI
		End Get
		Set(ByVal Value As Boolean)
			mblnFBI = Value
		End Set
	End Property
	
	Public Property BackupAllowed() As Boolean
		Get
			BackupAllowed = mblnBackupAllowed
		End Get
		Set(ByVal Value As Boolean)
			mblnBackupAllowed = Value
		End Set
	End Property
	
	Public Property ShowReportSelection() As Boolean
		Get
			ShowReportSelection = mblnShowReportSelection
		End Get
		Set(ByVal Value As Boolean)
			mblnShowReportSelection = Value
		End Set
	End Property
	
	Public Property HideBulletinMsg() As Boolean
		Get
			HideBulletinMsg = mblnHideBulletinMsg
		End Get
		Set(ByVal Value As Boolean)
			mblnHideBulletinMsg = Value
		End Set
	End Property
	
	''' <summary>
	''' Last flag of the record; a new column would need its own field and a matching Property block
	''' in the same form.
	''' </summary>
	Public Property AllowPayrollMode() As Boolean
		Get
			AllowPayrollMode = mblnAllowPayrollMode
		End Get
		Set(ByVal Value As Boolean)
			mblnAllowPayrollMode = Value
		End Set
	End Property
End Class
