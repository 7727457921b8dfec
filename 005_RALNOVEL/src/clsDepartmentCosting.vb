Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one DepartmentCosting row (table tblDepartmentCosting):
''' the columns that the migration utility reads, each named as the column without its type
''' prefix, as clsQTACBL fills them. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsDepartmentCosting_NET.clsDepartmentCosting")> Public Class clsDepartmentCosting
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsDepartmentCosting"
	
	'Properties
	Private mlngPKDepartmentCosting As Integer
	Private mlngFKDepartment As Integer
	Private mlngFKEmployee As Integer
	
	Public Property PKDepartmentCosting() As Integer
		Get
			PKDepartmentCosting = mlngPKDepartmentCosting
		End Get
		Set(ByVal Value As Integer)
			mlngPKDepartmentCosting = Value
		End Set
	End Property
	
	Public Property FKDepartment() As Integer
		Get
			FKDepartment = mlngFKDepartment
		End Get
		Set(ByVal Value As Integer)
			mlngFKDepartment = Value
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
End Class
