Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one CompanyAutomatedReport row (table tblCompanyAutomatedReport):
''' every column of the table, each named as the column without its type prefix, as clsQTACBL
''' fills them. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsCompanyAutomatedReport_NET.clsCompanyAutomatedReport")> Public Class clsCompanyAutomatedReport
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsCompanyAutomatedReport"
	
	'Properties
	Private mlngPKCompanyAutomatedReport As Integer
	Private mlngReportNumber As Integer
	Private mlngFKCompany As Integer
	Private mlngFKLUPayFrequency As Integer
	Private mblnFinalReport As Boolean
	Private mblnCheckingReport As Boolean
	Private mlngEnumAction As Integer
	Private mlngenmRecipient As Integer
	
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
	
	Public Property FKLUPayFrequency() As Integer
		Get
			FKLUPayFrequency = mlngFKLUPayFrequency
		End Get
		Set(ByVal Value As Integer)
			mlngFKLUPayFrequency = Value
		End Set
	End Property
	
	Public Property FinalReport() As Boolean
		Get
			FinalReport = mblnFinalReport
		End Get
		Set(ByVal Value As Boolean)
			mblnFinalReport = Value
		End Set
	End Property
	
	Public Property CheckingReport() As Boolean
		Get
			CheckingReport = mblnCheckingReport
		End Get
		Set(ByVal Value As Boolean)
			mblnCheckingReport = Value
		End Set
	End Property
	
	Public Property EnumAction() As Integer
		Get
			EnumAction = mlngEnumAction
		End Get
		Set(ByVal Value As Integer)
			mlngEnumAction = Value
		End Set
	End Property
	
	Public Property enmRecipient() As Integer
		Get
			enmRecipient = mlngenmRecipient
		End Get
		Set(ByVal Value As Integer)
			mlngenmRecipient = Value
		End Set
	End Property
End Class
