Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one CompanyMonth row (table tblCompanyMonth):
''' the columns that the migration utility reads, each named as the column without its type
''' prefix, as clsQTACBL fills them. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsCompanyMonth_NET.clsCompanyMonth")> Public Class clsCompanyMonth
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsCompanyMonth"
	
	'Properties
	Private mlngPKCompanyMonth As Integer
	Private mlngFKCompany As Integer
	Private mdtmMonthEndDate As Date
	Private mdtmMonthStartDate As Date
	Private mdtmPayDate As Date
	Private mlngMonthNumber As Integer
	
	Public Property PKCompanyMonth() As Integer
		Get
			PKCompanyMonth = mlngPKCompanyMonth
		End Get
		Set(ByVal Value As Integer)
			mlngPKCompanyMonth = Value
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
	
	Public Property MonthEndDate() As Date
		Get
			MonthEndDate = mdtmMonthEndDate
		End Get
		Set(ByVal Value As Date)
			mdtmMonthEndDate = Value
		End Set
	End Property
	
	Public Property MonthStartDate() As Date
		Get
			MonthStartDate = mdtmMonthStartDate
		End Get
		Set(ByVal Value As Date)
			mdtmMonthStartDate = Value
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
	
	Public Property MonthNumber() As Integer
		Get
			MonthNumber = mlngMonthNumber
		End Get
		Set(ByVal Value As Integer)
			mlngMonthNumber = Value
		End Set
	End Property
End Class
