Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one CompanyExtension row (table tblCompanyExtension): one property per column, named as the
''' column without its type prefix, as clsQTACBL fills it. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsCompanyExtension_NET.clsCompanyExtension")> Public Class clsCompanyExtension
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsCompanyExtension"
	
	'Properties
	Private mlngPKCompanyExtension As Integer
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
