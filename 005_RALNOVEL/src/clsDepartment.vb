Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one Department row (table tblDepartment):
''' the columns that the migration utility reads, each named as the column without its type
''' prefix, as clsQTACBL fills them. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsDepartment_NET.clsDepartment")> Public Class clsDepartment
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsDepartment"
	
	'Properties
	Private mlngPKDepartment As Integer
	Private mstrShortCode As String
	Private mlngFKCompany As Integer
	Private mstrDepartmentName As String
	
	Public Property PKDepartment() As Integer
		Get
			PKDepartment = mlngPKDepartment
		End Get
		Set(ByVal Value As Integer)
			mlngPKDepartment = Value
		End Set
	End Property
	
	Public Property ShortCode() As String
		Get
			ShortCode = mstrShortCode
		End Get
		Set(ByVal Value As String)
			mstrShortCode = Value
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
	
	Public Property DepartmentName() As String
		Get
			DepartmentName = mstrDepartmentName
		End Get
		Set(ByVal Value As String)
			mstrDepartmentName = Value
		End Set
	End Property
End Class
