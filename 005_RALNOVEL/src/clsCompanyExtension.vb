Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one CompanyExtension row (table tblCompanyExtension):
''' every column of the table, each named as the column without its type prefix, as clsQTACBL
''' fills them. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsCompanyExtension_NET.clsCompanyExtension")> Public Class clsCompanyExtension
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsCompanyExtension"
	
	'Properties
	Private mlngPKCompanyExtension As Integer
	Private mlngAutoRepPayPeriod As Integer
	Private mdblContractorUTR As Double
	Private mdblNextCISDue As Double
	Private mlngFKCompany As Integer
	Private mblnBACSListDates As Boolean
	Private mblnShowRetainedHolidayPay As Boolean
	Private mlngCostings As Integer
	
	Public Property PKCompanyExtension() As Integer
		Get
			PKCompanyExtension = mlngPKCompanyExtension
		End Get
		Set(ByVal Value As Integer)
			mlngPKCompanyExtension = Value
		End Set
	End Property
	
	Public Property AutoRepPayPeriod() As Integer
		Get
			AutoRepPayPeriod = mlngAutoRepPayPeriod
		End Get
		Set(ByVal Value As Integer)
			mlngAutoRepPayPeriod = Value
		End Set
	End Property
	
	Public Property ContractorUTR() As Double
		Get
			ContractorUTR = mdblContractorUTR
		End Get
		Set(ByVal Value As Double)
			mdblContractorUTR = Value
		End Set
	End Property
	
	Public Property NextCISDue() As Double
		Get
			NextCISDue = mdblNextCISDue
		End Get
		Set(ByVal Value As Double)
			mdblNextCISDue = Value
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
	
	Public Property BACSListDates() As Boolean
		Get
			BACSListDates = mblnBACSListDates
		End Get
		Set(ByVal Value As Boolean)
			mblnBACSListDates = Value
		End Set
	End Property
	
	Public Property ShowRetainedHolidayPay() As Boolean
		Get
			ShowRetainedHolidayPay = mblnShowRetainedHolidayPay
		End Get
		Set(ByVal Value As Boolean)
			mblnShowRetainedHolidayPay = Value
		End Set
	End Property
	
	Public Property Costings() As Integer
		Get
			Costings = mlngCostings
		End Get
		Set(ByVal Value As Integer)
			mlngCostings = Value
		End Set
	End Property
End Class
