Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one UserCompany row (table tblUserCompany):
''' the columns that the migration utility reads, each named as the column without its type
''' prefix, as clsQTACBL fills them. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsUserCompany_NET.clsUserCompany")> Public Class clsUserCompany
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsUserCompany"
	
	'Properties
	Private mlngPKUserCompany As Integer
	''' <summary>
	''' The two RTI action fields are Integer codes; the setters take any Integer, so the range of
	''' meaningful values is kept by whatever writes them, not here.
	''' </summary>
	Private mlngRTIActionAfterP32 As Integer
	Private mlngRTIActionAfterPayslip As Integer
	''' <summary>
	''' FKCompany and FKUser tie this row to one company and one user; both stay 0 on a new object
	''' until filled.
	''' </summary>
	Private mlngFKCompany As Integer
	Private mlngFKUser As Integer
	''' <summary>
	''' The five permission flags all start False, so an object that is created but never filled
	''' grants none of them.
	''' </summary>
	Private mblnCompanyEdit As Boolean
	Private mblnCompanyView As Boolean
	Private mblnEmployeeBackProcess As Boolean
	Private mblnEmployeeDelete As Boolean
	Private mblnEmployeeEdit As Boolean
	Private mblnEmployeeView As Boolean
	
	''' <summary>
	''' PKUserCompany is this row's own key; clsUserCompanys.Add keys objects by the string it is
	''' given, not by this value.
	''' </summary>
	Public Property PKUserCompany() As Integer
		Get
			PKUserCompany = mlngPKUserCompany
		End Get
		Set(ByVal Value As Integer)
			mlngPKUserCompany = Value
		End Set
	End Property
	
	Public Property RTIActionAfterP32() As Integer
		Get
			RTIActionAfterP32 = mlngRTIActionAfterP32
		End Get
		Set(ByVal Value As Integer)
			mlngRTIActionAfterP32 = Value
		End Set
	End Property
	
	Public Property RTIActionAfterPayslip() As Integer
		Get
			RTIActionAfterPayslip = mlngRTIActionAfterPayslip
		End Get
		Set(ByVal Value As Integer)
			mlngRTIActionAfterPayslip = Value
		End Set
	End Property
	
	Public Property FKCompany() As Integer
		Get
			FKCompany = mlngFKCompany
		End Get
		Set(ByVal Value As Integer)
			mlngFKCompany = Value
		End Set
	End Property
	
	Public Property FKUser() As Integer
		Get
			FKUser = mlngFKUser
		End Get
		Set(ByVal Value As Integer)
			mlngFKUser = Value
		End Set
	End Property
	
	''' <summary>
	''' Every property is a plain get/set pair over its field, with the getter returning by
	''' assignment to the property name; nothing is computed or cached.
	''' </summary>
	Public Property CompanyEdit() As Boolean
		Get
			CompanyEdit = mblnCompanyEdit
		End Get
		Set(ByVal Value As Boolean)
			mblnCompanyEdit = Value
		End Set
	End Property
	
	Public Property CompanyView() As Boolean
		Get
			CompanyView = mblnCompanyView
		End Get
		Set(ByVal Value As Boolean)
			mblnCompanyView = Value
		End Set
	End Property
	
	''' <summary>
	''' EmployeeBackProcess, EmployeeDelete, EmployeeEdit and EmployeeView are independent Booleans:
	''' setting one never changes another, so combinations such as delete without view can be
	''' stored.
	''' </summary>
	Public Property EmployeeBackProcess() As Boolean
		Get
			EmployeeBackProcess = mblnEmployeeBackProcess
		End Get
		Set(ByVal Value As Boolean)
			mblnEmployeeBackProcess = Value
		End Set
	End Property
	
	Public Property EmployeeDelete() As Boolean
		Get
			EmployeeDelete = mblnEmployeeDelete
		End Get
		Set(ByVal Value As Boolean)
			mblnEmployeeDelete = Value
		End Set
	End Property
	
	Public Property EmployeeEdit() As Boolean
		Get
			EmployeeEdit = mblnEmployeeEdit
		End Get
		Set(ByVal Value As Boolean)
			mblnEmployeeEdit = Value
		End Set
	End Property
	
	Public Property EmployeeView() As Boolean
		Get
			EmployeeView = mblnEmployeeView
		End Get
		Set(ByVal Value As Boolean)
			mblnEmployeeView = Value
		End Set
	End Property
End Class
