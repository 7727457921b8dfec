Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one CompanyAELetters row (table tblCompanyAELetters):
''' the columns that the migration utility reads, each named as the column without its type
''' prefix, as clsQTACBL fills them. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsCompanyAELetters_NET.clsCompanyAELetters")> Public Class clsCompanyAELetters
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsCompanyAELetters"
	
	'Properties
	Private mlngPKCompanyAELetters As Integer
	Private mlngFKCompany As Integer
	Private mlngFKEmpOptIn As Integer
	Private mlngFKEmpOptOut As Integer
	Private mlngFKGeneralAEQueries As Integer
	Private mlngFKPensionFund As Integer
	Private mlngFKSignatoryAELetters As Integer
	
	Public Property PKCompanyAELetters() As Integer
		Get
			PKCompanyAELetters = mlngPKCompanyAELetters
		End Get
		Set(ByVal Value As Integer)
			mlngPKCompanyAELetters = Value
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
	
	Public Property FKEmpOptIn() As Integer
		Get
			FKEmpOptIn = mlngFKEmpOptIn
		End Get
		Set(ByVal Value As Integer)
			mlngFKEmpOptIn = Value
		End Set
	End Property
	
	Public Property FKEmpOptOut() As Integer
		Get
			FKEmpOptOut = mlngFKEmpOptOut
		End Get
		Set(ByVal Value As Integer)
			mlngFKEmpOptOut = Value
		End Set
	End Property
	
	Public Property FKGeneralAEQueries() As Integer
		Get
			FKGeneralAEQueries = mlngFKGeneralAEQueries
		End Get
		Set(ByVal Value As Integer)
			mlngFKGeneralAEQueries = Value
		End Set
	End Property
	
	Public Property FKPensionFund() As Integer
		Get
			FKPensionFund = mlngFKPensionFund
		End Get
		Set(ByVal Value As Integer)
			mlngFKPensionFund = Value
		End Set
	End Property
	
	Public Property FKSignatoryAELetters() As Integer
		Get
			FKSignatoryAELetters = mlngFKSignatoryAELetters
		End Get
		Set(ByVal Value As Integer)
			mlngFKSignatoryAELetters = Value
		End Set
	End Property
End Class
