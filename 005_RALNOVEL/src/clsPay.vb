Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one Pay row (table tblPay): one property per column, named as the
''' column without its type prefix, as clsQTACBL fills it. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsPay_NET.clsPay")> Public Class clsPay
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsPay"
	
	'Properties
	Private mlngPKPay As Integer
	Private mlngFKDepartment As Integer
	Private mlngFKDivision As Integer
	Private mlngFKEmployee As Integer
	Private mlngFKLUNICode As Integer
	Private mlngFKLUPayFrequency As Integer
	Private mlngFKLUPaymentMethod As Integer
	Private mlngFKLUTaxYear As Integer
	Private mlngFKLocation As Integer
	Private mlngFKPayBackProcessFirst As Integer
	Private mlngFKPayBackProcessNext As Integer
	Private mlngFKPayBackProcessPrevious As Integer
	Private mlngFKRTILog As Integer
	Private mlngTaxWM As Integer
	Private mdblGrossPay As Double
	Private mdblCISDeduction As Double
	Private mlngPayStatus As Integer
	Private mlngPayWM As Integer
	Private mlngFKCompany As Integer
	Private mdtmPayDate As Date
	Private mdblNetPay As Double
	Private mdblBasicHrs As Double
	Private mdblErNICReinvestment As Double
	Private mdblErNICSaving As Double
	Private mdblQualifyingEarnings As Double
	
	Public Property PKPay() As Integer
		Get
			PKPay = mlngPKPay
		End Get
		Set(ByVal Value As Integer)
			mlngPKPay = Value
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
	
	Public Property FKDivision() As Integer
		Get
			FKDivision = mlngFKDivision
		End Get
		Set(ByVal Value As Integer)
			mlngFKDivision = Value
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
	
	Public Property FKLUNICode() As Integer
		Get
			FKLUNICode = mlngFKLUNICode
		End Get
		Set(ByVal Value As Integer)
			mlngFKLUNICode = Value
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
	
	Public Property FKLUPaymentMethod() As Integer
		Get
			FKLUPaymentMethod = mlngFKLUPaymentMethod
		End Get
		Set(ByVal Value As Integer)
			mlngFKLUPaymentMethod = Value
		End Set
	End Property
	
	Public Property FKLUTaxYear() As Integer
		Get
			FKLUTaxYear = mlngFKLUTaxYear
		End Get
		Set(ByVal Value As Integer)
			mlngFKLUTaxYear = Value
		End Set
	End Property
	
	Public Property FKLocation() As Integer
		Get
			FKLocation = mlngFKLocation
		End Get
		Set(ByVal Value As Integer)
			mlngFKLocation = Value
		End Set
	End Property
	
	Public Property FKPayBackProcessFirst() As Integer
		Get
			FKPayBackProcessFirst = mlngFKPayBackProcessFirst
		End Get
		Set(ByVal Value As Integer)
			mlngFKPayBackProcessFirst = Value
		End Set
	End Property
	
	Public Property FKPayBackProcessNext() As Integer
		Get
			FKPayBackProcessNext = mlngFKPayBackProcessNext
		End Get
		Set(ByVal Value As Integer)
			mlngFKPayBackProcessNext = Value
		End Set
	End Property
	
	Public Property FKPayBackProcessPrevious() As Integer
		Get
			FKPayBackProcessPrevious = mlngFKPayBackProcessPrevious
		End Get
		Set(ByVal Value As Integer)
			mlngFKPayBackProcessPrevious = Value
		End Set
	End Property
	
	Public Property FKRTILog() As Integer
		Get
			FKRTILog = mlngFKRTILog
		End Get
		Set(ByVal Value As Integer)
			mlngFKRTILog = Value
		End Set
	End Property
	
	Public Property TaxWM() As Integer
		Get
			TaxWM = mlngTaxWM
		End Get
		Set(ByVal Value As Integer)
			mlngTaxWM = Value
		End Set
	End Property
	
	Public Property GrossPay() As Double
		Get
			GrossPay = mdblGrossPay
		End Get
		Set(ByVal Value As Double)
			mdblGrossPay = Value
		End Set
	End Property
	
	Public Property CISDeduction() As Double
		Get
			CISDeduction = mdblCISDeduction
		End Get
		Set(ByVal Value As Double)
			mdblCISDeduction = Value
		End Set
	End Property
	
	Public Property PayStatus() As Integer
		Get
			PayStatus = mlngPayStatus
		End Get
		Set(ByVal Value As Integer)
			mlngPayStatus = Value
		End Set
	End Property
	
	Public Property PayWM() As Integer
		Get
			PayWM = mlngPayWM
		End Get
		Set(ByVal Value As Integer)
			mlngPayWM = Value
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
	
	Public Property NetPay() As Double
		Get
			NetPay = mdblNetPay
		End Get
		Set(ByVal Value As Double)
			mdblNetPay = Value
		End Set
	End Property
	
	Public Property BasicHrs() As Double
		Get
			BasicHrs = mdblBasicHrs
		End Get
		Set(ByVal Value As Double)
			mdblBasicHrs = Value
		End Set
	End Property
	
	Public Property ErNICReinvestment() As Double
		Get
			ErNICReinvestment = mdblErNICReinvestment
		End Get
		Set(ByVal Value As Double)
			mdblErNICReinvestment = Value
		End Set
	End Property
	
	Public Property ErNICSaving() As Double
		Get
			ErNICSaving = mdblErNICSaving
		End Get
		Set(ByVal Value As Double)
			mdblErNICSaving = Value
		End Set
	End Property
	
	Public Property QualifyingEarnings() As Double
		Get
			QualifyingEarnings = mdblQualifyingEarnings
		End Get
		Set(ByVal Value As Double)
			mdblQualifyingEarnings = Value
		End Set
	End Property
End Class
