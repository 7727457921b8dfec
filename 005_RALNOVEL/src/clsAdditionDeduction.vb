Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one AdditionDeduction row (table tblAdditionDeduction):
''' every column of the table, each named as the column without its type prefix, as clsQTACBL
''' fills them. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsAdditionDeduction_NET.clsAdditionDeduction")> Public Class clsAdditionDeduction
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsAdditionDeduction"
	
	'Properties
	Private mlngPKAdditionDeduction As Integer
	''' <summary>
	''' Like the key above, each foreign-key field is an Integer that starts at 0 in a new object,
	''' so until clsQTACBL or another caller sets it, a read cannot tell an unset link from a stored
	''' 0.
	''' </summary>
	Private mlngFKBillingRate As Integer
	Private mlngFKCompany As Integer
	Private mlngFKCustomer As Integer
	Private mlngFKDepartment As Integer
	Private mlngFKGeneralLedger As Integer
	''' <summary>
	''' All these flags start as False, the Boolean default, so a flag that was never assigned reads
	''' the same as one stored as False.
	''' </summary>
	Private mblnAddition As Boolean
	Private mblnAttachableEarnings As Boolean
	Private mblnBACSDeduction As Boolean
	Private mblnCISDedn As Boolean
	Private mblnCarryForwardDeficit As Boolean
	Private mblnGrossUp As Boolean
	Private mblnHoliday As Boolean
	Private mblnHolidayCredits As Boolean
	Private mblnHolidayPay As Boolean
	Private mblnNIC As Boolean
	Private mblnPension As Boolean
	Private mblnQualifyingEarnings As Boolean
	Private mblnReducingBalance As Boolean
	Private mblnSalaryExchange As Boolean
	Private mblnTax As Boolean
	Private mblnUmbrellaExp As Boolean
	Private mblnVar As Boolean
	''' <summary>
	''' Multiplier and OptionalRate are binary Double values that start at 0, and a decimal such as
	''' 0.1 is held only approximately, so comparing them against exact amounts needs a tolerance.
	''' </summary>
	Private mdblMultiplier As Double
	Private mdblOptionalRate As Double
	Private mlngPayslipPriority As Integer
	''' <summary>
	''' Kept as a separate Integer from mlngPKAdditionDeduction, and nothing in this class links or
	''' compares the two.
	''' </summary>
	Private mlngWPKAdditionDeduction As Integer
	''' <summary>
	''' Held as a plain Integer rather than an Enum type, so callers compare it against numeric
	''' values and the compiler checks nothing about which values are meaningful.
	''' </summary>
	Private mlngenmPortalRowStatus As Integer
	''' <summary>
	''' Both strings start as Nothing, not an empty string, and Len returns 0 for either; calling an
	''' instance member such as .Length on an unset value fails with a null reference.
	''' </summary>
	Private mstrDescription As String
	Private mstrShortDesc As String
	
	''' <summary>
	''' Setting this key does not change the key under which clsAdditionDeductions.Add stored the
	''' object, because Add takes its collection key from its own argument before any property is
	''' set.
	''' </summary>
	Public Property PKAdditionDeduction() As Integer
		Get
			' Assigning to the property name sets the Get result, the same as Return, and every
			' getter here uses this form.
			PKAdditionDeduction = mlngPKAdditionDeduction
		End Get
		Set(ByVal Value As Integer)
			mlngPKAdditionDeduction = Value
		End Set
	End Property
	
	Public Property FKBillingRate() As Integer
		Get
			FKBillingRate = mlngFKBillingRate
		End Get
		Set(ByVal Value As Integer)
			mlngFKBillingRate = Value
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
	
	Public Property FKCustomer() As Integer
		Get
			FKCustomer = mlngFKCustomer
		End Get
		Set(ByVal Value As Integer)
			mlngFKCustomer = Value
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
	
	Public Property FKGeneralLedger() As Integer
		Get
			FKGeneralLedger = mlngFKGeneralLedger
		End Get
		Set(ByVal Value As Integer)
			mlngFKGeneralLedger = Value
		End Set
	End Property
	
	Public Property Addition() As Boolean
		Get
			Addition = mblnAddition
		End Get
		Set(ByVal Value As Boolean)
			mblnAddition = Value
		End Set
	End Property
	
	Public Property AttachableEarnings() As Boolean
		Get
			AttachableEarnings = mblnAttachableEarnings
		End Get
		Set(ByVal Value As Boolean)
			mblnAttachableEarnings = Value
		End Set
	End Property
	
	Public Property BACSDeduction() As Boolean
		Get
			BACSDeduction = mblnBACSDeduction
		End Get
		Set(ByVal Value As Boolean)
			mblnBACSDeduction = Value
		End Set
	End Property
	
	Public Property CISDedn() As Boolean
		Get
			CISDedn = mblnCISDedn
		End Get
		Set(ByVal Value As Boolean)
			mblnCISDedn = Value
		End Set
	End Property
	
	Public Property CarryForwardDeficit() As Boolean
		Get
			CarryForwardDeficit = mblnCarryForwardDeficit
		End Get
		Set(ByVal Value As Boolean)
			mblnCarryForwardDeficit = Value
		End Set
	End Property
	
	Public Property GrossUp() As Boolean
		Get
			GrossUp = mblnGrossUp
		End Get
		Set(ByVal Value As Boolean)
			mblnGrossUp = Value
		End Set
	End Property
	
	Public Property Holiday() As Boolean
		Get
			Holiday = mblnHoliday
		End Get
		Set(ByVal Value As Boolean)
			mblnHoliday = Value
		End Set
	End Property
	
	Public Property HolidayCredits() As Boolean
		Get
			HolidayCredits = mblnHolidayCredits
		End Get
		Set(ByVal Value As Boolean)
			mblnHolidayCredits = Value
		End Set
	End Property
	
	Public Property HolidayPay() As Boolean
		Get
			HolidayPay = mblnHolidayPay
		End Get
		Set(ByVal Value As Boolean)
			mblnHolidayPay = Value
		End Set
	End Property
	
	Public Property NIC() As Boolean
		Get
			NIC = mblnNIC
		End Get
		Set(ByVal Value As Boolean)
			mblnNIC = Value
		End Set
	End Property
	
	Public Property Pension() As Boolean
		Get
			Pension = mblnPension
		End Get
		Set(ByVal Value As Boolean)
			mblnPension = Value
		End Set
	End Property
	
	Public Property QualifyingEarnings() As Boolean
		Get
			QualifyingEarnings = mblnQualifyingEarnings
		End Get
		Set(ByVal Value As Boolean)
			mblnQualifyingEarnings = Value
		End Set
	End Property
	
	Public Property ReducingBalance() As Boolean
		Get
			ReducingBalance = mblnReducingBalance
		End Get
		Set(ByVal Value As Boolean)
			mblnReducingBalance = Value
		End Set
	End Property
	
	Public Property SalaryExchange() As Boolean
		Get
			SalaryExchange = mblnSalaryExchange
		End Get
		Set(ByVal Value As Boolean)
			mblnSalaryExchange = Value
		End Set
	End Property
	
	Public Property Tax() As Boolean
		Get
			Tax = mblnTax
		End Get
		Set(ByVal Value As Boolean)
			mblnTax = Value
		End Set
	End Property
	
	Public Property UmbrellaExp() As Boolean
		Get
			UmbrellaExp = mblnUmbrellaExp
		End Get
		Set(ByVal Value As Boolean)
			mblnUmbrellaExp = Value
		End Set
	End Property
	
	Public Property Var() As Boolean
		Get
			Var = mblnVar
		End Get
		Set(ByVal Value As Boolean)
			mblnVar = Value
		End Set
	End Property
	
	Public Property Multiplier() As Double
		Get
			Multiplier = mdblMultiplier
		End Get
		Set(ByVal Value As Double)
			mdblMultiplier = Value
		End Set
	End Property
	
	Public Property OptionalRate() As Double
		Get
			OptionalRate = mdblOptionalRate
		End Get
		Set(ByVal Value As Double)
			mdblOptionalRate = Value
		End Set
	End Property
	
	''' <summary>
	''' Nothing here sorts by PayslipPriority or keeps it unique, so two records may hold the same
	''' value.
	''' </summary>
	Public Property PayslipPriority() As Integer
		Get
			PayslipPriority = mlngPayslipPriority
		End Get
		Set(ByVal Value As Integer)
			mlngPayslipPriority = Value
		End Set
	End Property
	
	Public Property WPKAdditionDeduction() As Integer
		Get
			WPKAdditionDeduction = mlngWPKAdditionDeduction
		End Get
		Set(ByVal Value As Integer)
			mlngWPKAdditionDeduction = Value
		End Set
	End Property
	
	''' <summary>
	''' Unlike the other properties, this name keeps its enm prefix, so code that binds to it must
	''' use enmPortalRowStatus in full. That includes the late-bound calls that Option Strict Off
	''' permits, where a misspelling fails only at run time.
	''' </summary>
	Public Property enmPortalRowStatus() As Integer
		Get
			enmPortalRowStatus = mlngenmPortalRowStatus
		End Get
		Set(ByVal Value As Integer)
			mlngenmPortalRowStatus = Value
		End Set
	End Property
	
	''' <summary>
	''' Description and ShortDesc are stored independently, and nothing here derives one from the
	''' other or limits either length.
	''' </summary>
	Public Property Description() As String
		Get
			Description = mstrDescription
		End Get
		Set(ByVal Value As String)
			mstrDescription = Value
		End Set
	End Property
	
	Public Property ShortDesc() As String
		Get
			ShortDesc = mstrShortDesc
		End Get
		Set(ByVal Value As String)
			mstrShortDesc = Value
		End Set
	End Property
End Class
