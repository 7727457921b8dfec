Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one CompanyWeek row (table tblCompanyWeek):
''' the columns that the migration utility reads, each named as the column without its type
''' prefix, as clsQTACBL fills them. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsCompanyWeek_NET.clsCompanyWeek")> Public Class clsCompanyWeek
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsCompanyWeek"
	
	'Properties
	Private mlngPKCompanyWeek As Integer
	Private mlngFKCompany As Integer
	Private mdtmPayDate As Date
	Private mdtmWeekEndDate As Date
	Private mdtmWeekStartDate As Date
	Private mlngWeekNumber As Integer
	
	Public Property PKCompanyWeek() As Integer
		Get
			PKCompanyWeek = mlngPKCompanyWeek
		End Get
		Set(ByVal Value As Integer)
			mlngPKCompanyWeek = Value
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
	
	Public Property PayDate() As Date
		Get
			PayDate = mdtmPayDate
		End Get
		Set(ByVal Value As Date)
			mdtmPayDate = Value
		End Set
	End Property
	
	Public Property WeekEndDate() As Date
		Get
			WeekEndDate = mdtmWeekEndDate
		End Get
		Set(ByVal Value As Date)
			mdtmWeekEndDate = Value
		End Set
	End Property
	
	Public Property WeekStartDate() As Date
		Get
			WeekStartDate = mdtmWeekStartDate
		End Get
		Set(ByVal Value As Date)
			mdtmWeekStartDate = Value
		End Set
	End Property
	
	Public Property WeekNumber() As Integer
		Get
			WeekNumber = mlngWeekNumber
		End Get
		Set(ByVal Value As Integer)
			mlngWeekNumber = Value
		End Set
	End Property
End Class
