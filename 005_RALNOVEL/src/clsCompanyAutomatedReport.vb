Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one CompanyAutomatedReport row (table tblCompanyAutomatedReport):
''' the columns that the migration utility reads, each named as the column without its type
''' prefix, as clsQTACBL fills them. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsCompanyAutomatedReport_NET.clsCompanyAutomatedReport")> Public Class clsCompanyAutomatedReport
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsCompanyAutomatedReport"
	
	'Properties
	Private mlngPKCompanyAutomatedReport As Integer
	Private mlngReportNumber As Integer
	Private mlngFKCompany As Integer
	
	Public Property PKCompanyAutomatedReport() As Integer
		Get
			PKCompanyAutomatedReport = mlngPKCompanyAutomatedReport
		End Get
		Set(ByVal Value As Integer)
			mlngPKCompanyAutomatedReport = Value
		End Set
	End Property
	
	Public Property ReportNumber() As Integer
		Get
			ReportNumber = mlngReportNumber
		End Get
		Set(ByVal Value As Integer)
			mlngReportNumber = Value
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
