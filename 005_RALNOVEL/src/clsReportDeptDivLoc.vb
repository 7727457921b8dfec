Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one ReportDeptDivLoc row (table tblReportDeptDivLoc):
''' the columns that the migration utility reads, each named as the column without its type
''' prefix, as clsQTACBL fills them. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsReportDeptDivLoc_NET.clsReportDeptDivLoc")> Public Class clsReportDeptDivLoc
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsReportDeptDivLoc"
	
	'Properties
	Private mlngPKReportDeptDivLoc As Integer
	Private mlngFKCompany As Integer
	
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
End Class
