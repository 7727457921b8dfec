Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one ReportDeptDivLoc row (table tblReportDeptDivLoc):
''' every column of the table, each named as the column without its type prefix, as clsQTACBL
''' fills them. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsReportDeptDivLoc_NET.clsReportDeptDivLoc")> Public Class clsReportDeptDivLoc
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsReportDeptDivLoc"
	
	'Properties
	Private mlngPKReportDeptDivLoc As Integer
	Private mlngFKCompany As Integer
	Private mlngFKReport As Integer
	
	Public Property PKReportDeptDivLoc() As Integer
		Get
			PKReportDeptDivLoc = mlngPKReportDeptDivLoc
		End Get
		Set(ByVal Value As Integer)
			mlngPKReportDeptDivLoc = Value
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
	
	Public Property FKReport() As Integer
		Get
			FKReport = mlngFKReport
		End Get
		Set(ByVal Value As Integer)
			mlngFKReport = Value
		End Set
	End Property
End Class
