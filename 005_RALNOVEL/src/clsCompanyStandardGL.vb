Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one CompanyStandardGL row (table tblCompanyStandardGL):
''' the columns that the migration utility reads, each named as the column without its type
''' prefix, as clsQTACBL fills them. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsCompanyStandardGL_NET.clsCompanyStandardGL")> Public Class clsCompanyStandardGL
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsCompanyStandardGL"
	
	'Properties
	Private mlngPKCompanyStandardGL As Integer
	''' <summary>
	''' Every backing field below is an Integer that starts at 0. A record fresh from
	''' clsCompanyStandardGLs.Add therefore reports 0 from every property until something assigns
	''' it, and a stored 0 reads the same as a field never set.
	''' </summary>
	Private mlngFKBS_AEODeductions As Integer
	Private mlngFKBS_ASPCompensation As Integer
	Private mlngFKBS_ASPRecovery As Integer
	Private mlngFKBS_EmployeePension As Integer
	Private mlngFKBS_EmployerPension As Integer
	Private mlngFKBS_LoanDeductions As Integer
	Private mlngFKBS_NetEmployeeNI As Integer
	Private mlngFKBS_NetEmployerNI As Integer
	Private mlngFKBS_NetPay As Integer
	Private mlngFKBS_SAPCompensation As Integer
	Private mlngFKBS_SAPRecovery As Integer
	Private mlngFKBS_SMPCompensation As Integer
	Private mlngFKBS_SMPRecovery As Integer
	Private mlngFKBS_SPPCompensation As Integer
	Private mlngFKBS_SPPRecovery As Integer
	Private mlngFKBS_SSPRecovery As Integer
	Private mlngFKBS_ShPPCompensation As Integer
	Private mlngFKBS_ShPPRecovery As Integer
	Private mlngFKBS_StudentLoan As Integer
	Private mlngFKBS_TaxPaid As Integer
	''' <summary>
	''' Fields are declared in alphabetical order of their column names, not in groups. Nothing in
	''' this class reads fields by position, so reordering or inserting declarations changes no
	''' behaviour.
	''' </summary>
	Private mlngFKCompany As Integer
	''' <summary>
	''' This is the only PL member spelled without an underscore after the prefix. Any code that
	''' builds or matches property names as strings must use this exact spelling.
	''' </summary>
	Private mlngFKPLSalarayExchange As Integer
	Private mlngFKPL_AEOAdminCharges As Integer
	Private mlngFKPL_ASPCompensation As Integer
	Private mlngFKPL_ASPPaid As Integer
	Private mlngFKPL_ASPRecovery As Integer
	Private mlngFKPL_BasicPay As Integer
	Private mlngFKPL_EmployerPension As Integer
	Private mlngFKPL_NetEmployerNI As Integer
	Private mlngFKPL_SAPCompensation As Integer
	Private mlngFKPL_SAPPaid As Integer
	Private mlngFKPL_SAPRecovery As Integer
	Private mlngFKPL_SMPCompensation As Integer
	Private mlngFKPL_SMPPaid As Integer
	Private mlngFKPL_SMPRecovery As Integer
	Private mlngFKPL_SPPCompensation As Integer
	Private mlngFKPL_SPPPaid As Integer
	Private mlngFKPL_SPPRecovery As Integer
	Private mlngFKPL_SSPPaid As Integer
	Private mlngFKPL_SSPRecovery As Integer
	Private mlngFKPL_ShPPCompensation As Integer
	Private mlngFKPL_ShPPPaid As Integer
	Private mlngFKPL_ShPPRecovery As Integer
	''' <summary>
	''' Each Integer field holds values from -2147483648 to 2147483647. No setter narrows that
	''' range, so negative values are kept exactly as given.
	''' </summary>
	Private mlngFKPL_TotalGrossPay As Integer
	
	''' <summary>
	''' Assigning to the property name inside Get sets the return value, and every getter in this
	''' class works this way. Getters have no side effects and cannot throw on an unfilled record,
	''' so they can be read any number of times, in any order.
	''' </summary>
	Public Property PKCompanyStandardGL() As Integer
		Get
			PKCompanyStandardGL = mlngPKCompanyStandardGL
		End Get
		Set(ByVal Value As Integer)
			' Under Option Strict Off a caller may pass a Double or a String, and VB converts it
			' to Integer before the setter runs. Halves round to even, so 2.5 stores 2 and 3.5
			' stores 4, and a non-numeric string raises InvalidCastException instead.
			mlngPKCompanyStandardGL = Value
		End Set
	End Property
	
	Public Property FKBS_AEODeductions() As Integer
		Get
			FKBS_AEODeductions = mlngFKBS_AEODeductions
		End Get
		Set(ByVal Value As Integer)
			' A value outside the Integer range, such as a Long of 2147483648, raises
			' OverflowException during the conversion. The setter is never entered, so the old
			' value stays in place.
			mlngFKBS_AEODeductions = Value
		End Set
	End Property
	
	Public Property FKBS_ASPCompensation() As Integer
		Get
			FKBS_ASPCompensation = mlngFKBS_ASPCompensation
		End Get
		Set(ByVal Value As Integer)
			mlngFKBS_ASPCompensation = Value
		End Set
	End Property
	
	Public Property FKBS_ASPRecovery() As Integer
		Get
			FKBS_ASPRecovery = mlngFKBS_ASPRecovery
		End Get
		Set(ByVal Value As Integer)
			' Each setter writes only its own field. Setting one member of a Compensation/Recovery
			' pair leaves its partner as it was, and nothing keeps the two consistent.
			mlngFKBS_ASPRecovery = Value
		End Set
	End Property
	
	Public Property FKBS_EmployeePension() As Integer
		Get
			FKBS_EmployeePension = mlngFKBS_EmployeePension
		End Get
		Set(ByVal Value As Integer)
			mlngFKBS_EmployeePension = Value
		End Set
	End Property
	
	Public Property FKBS_EmployerPension() As Integer
		Get
			FKBS_EmployerPension = mlngFKBS_EmployerPension
		End Get
		Set(ByVal Value As Integer)
			mlngFKBS_EmployerPension = Value
		End Set
	End Property
	
	Public Property FKBS_LoanDeductions() As Integer
		Get
			FKBS_LoanDeductions = mlngFKBS_LoanDeductions
		End Get
		Set(ByVal Value As Integer)
			mlngFKBS_LoanDeductions = Value
		End Set
	End Property
	
	Public Property FKBS_NetEmployeeNI() As Integer
		Get
			FKBS_NetEmployeeNI = mlngFKBS_NetEmployeeNI
		End Get
		Set(ByVal Value As Integer)
			mlngFKBS_NetEmployeeNI = Value
		End Set
	End Property
	
	Public Property FKBS_NetEmployerNI() As Integer
		Get
			FKBS_NetEmployerNI = mlngFKBS_NetEmployerNI
		End Get
		Set(ByVal Value As Integer)
			mlngFKBS_NetEmployerNI = Value
		End Set
	End Property
	
	''' <summary>
	''' Each property maps onto exactly one field whose name is the property name with the mlng
	''' prefix. These two lines are the only link between them, so renaming one side needs the
	''' matching edit here.
	''' </summary>
	Public Property FKBS_NetPay() As Integer
		Get
			FKBS_NetPay = mlngFKBS_NetPay
		End Get
		Set(ByVal Value As Integer)
			mlngFKBS_NetPay = Value
		End Set
	End Property
	
	Public Property FKBS_SAPCompensation() As Integer
		Get
			FKBS_SAPCompensation = mlngFKBS_SAPCompensation
		End Get
		Set(ByVal Value As Integer)
			mlngFKBS_SAPCompensation = Value
		End Set
	End Property
	
	Public Property FKBS_SAPRecovery() As Integer
		Get
			FKBS_SAPRecovery = mlngFKBS_SAPRecovery
		End Get
		Set(ByVal Value As Integer)
			mlngFKBS_SAPRecovery = Value
		End Set
	End Property
	
	Public Property FKBS_SMPCompensation() As Integer
		Get
			FKBS_SMPCompensation = mlngFKBS_SMPCompensation
		End Get
		Set(ByVal Value As Integer)
			mlngFKBS_SMPCompensation = Value
		End Set
	End Property
	
	Public Property FKBS_SMPRecovery() As Integer
		Get
			FKBS_SMPRecovery = mlngFKBS_SMPRecovery
		End Get
		Set(ByVal Value As Integer)
			mlngFKBS_SMPRecovery = Value
		End Set
	End Property
	
	Public Property FKBS_SPPCompensation() As Integer
		Get
			FKBS_SPPCompensation = mlngFKBS_SPPCompensation
		End Get
		Set(ByVal Value As Integer)
			mlngFKBS_SPPCompensation = Value
		End Set
	End Property
	
	Public Property FKBS_SPPRecovery() As Integer
		Get
			FKBS_SPPRecovery = mlngFKBS_SPPRecovery
		End Get
		Set(ByVal Value As Integer)
			mlngFKBS_SPPRecovery = Value
		End Set
	End Property
	
	Public Property FKBS_SSPRecovery() As Integer
		Get
			FKBS_SSPRecovery = mlngFKBS_SSPRecovery
		End Get
		Set(ByVal Value As Integer)
			mlngFKBS_SSPRecovery = Value
		End Set
	End Property
	
	Public Property FKBS_ShPPCompensation() As Integer
		Get
			FKBS_ShPPCompensation = mlngFKBS_ShPPCompensation
		End Get
		Set(ByVal Value As Integer)
			mlngFKBS_ShPPCompensation = Value
		End Set
	End Property
	
	Public Property FKBS_ShPPRecovery() As Integer
		Get
			FKBS_ShPPRecovery = mlngFKBS_ShPPRecovery
		End Get
		Set(ByVal Value As Integer)
			mlngFKBS_ShPPRecovery = Value
		End Set
	End Property
	
	Public Property FKBS_StudentLoan() As Integer
		Get
			FKBS_StudentLoan = mlngFKBS_StudentLoan
		End Get
		Set(ByVal Value As Integer)
			mlngFKBS_StudentLoan = Value
		End Set
	End Property
	
	Public Property FKBS_TaxPaid() As Integer
		Get
			FKBS_TaxPaid = mlngFKBS_TaxPaid
		End Get
		Set(ByVal Value As Integer)
			mlngFKBS_TaxPaid = Value
		End Set
	End Property
	
	''' <summary>
	''' Public members can be reached late-bound, from Option Strict Off callers or through COM via
	''' the class's ProgId. Renaming a property breaks such callers only at run time, with
	''' MissingMemberException, not at compile time.
	''' </summary>
	Public Property FKCompany() As Integer
		Get
			FKCompany = mlngFKCompany
		End Get
		Set(ByVal Value As Integer)
			mlngFKCompany = Value
		End Set
	End Property
	
	Public Property FKPLSalarayExchange() As Integer
		Get
			FKPLSalarayExchange = mlngFKPLSalarayExchange
		End Get
		Set(ByVal Value As Integer)
			mlngFKPLSalarayExchange = Value
		End Set
	End Property
	
	Public Property FKPL_AEOAdminCharges() As Integer
		Get
			FKPL_AEOAdminCharges = mlngFKPL_AEOAdminCharges
		End Get
		Set(ByVal Value As Integer)
			mlngFKPL_AEOAdminCharges = Value
		End Set
	End Property
	
	Public Property FKPL_ASPCompensation() As Integer
		Get
			FKPL_ASPCompensation = mlngFKPL_ASPCompensation
		End Get
		Set(ByVal Value As Integer)
			mlngFKPL_ASPCompensation = Value
		End Set
	End Property
	
	Public Property FKPL_ASPPaid() As Integer
		Get
			FKPL_ASPPaid = mlngFKPL_ASPPaid
		End Get
		Set(ByVal Value As Integer)
			mlngFKPL_ASPPaid = Value
		End Set
	End Property
	
	Public Property FKPL_ASPRecovery() As Integer
		Get
			FKPL_ASPRecovery = mlngFKPL_ASPRecovery
		End Get
		Set(ByVal Value As Integer)
			mlngFKPL_ASPRecovery = Value
		End Set
	End Property
	
	Public Property FKPL_BasicPay() As Integer
		Get
			FKPL_BasicPay = mlngFKPL_BasicPay
		End Get
		Set(ByVal Value As Integer)
			' Values are stored per instance with no shared state. Two records added to the same
			' collection never see each other's fields, so filling one leaves the others at 0.
			mlngFKPL_BasicPay = Value
		End Set
	End Property
	
	Public Property FKPL_EmployerPension() As Integer
		Get
			FKPL_EmployerPension = mlngFKPL_EmployerPension
		End Get
		Set(ByVal Value As Integer)
			mlngFKPL_EmployerPension = Value
		End Set
	End Property
	
	Public Property FKPL_NetEmployerNI() As Integer
		Get
			FKPL_NetEmployerNI = mlngFKPL_NetEmployerNI
		End Get
		Set(ByVal Value As Integer)
			mlngFKPL_NetEmployerNI = Value
		End Set
	End Property
	
	Public Property FKPL_SAPCompensation() As Integer
		Get
			FKPL_SAPCompensation = mlngFKPL_SAPCompensation
		End Get
		Set(ByVal Value As Integer)
			mlngFKPL_SAPCompensation = Value
		End Set
	End Property
	
	Public Property FKPL_SAPPaid() As Integer
		Get
			FKPL_SAPPaid = mlngFKPL_SAPPaid
		End Get
		Set(ByVal Value As Integer)
			mlngFKPL_SAPPaid = Value
		End Set
	End Property
	
	Public Property FKPL_SAPRecovery() As Integer
		Get
			FKPL_SAPRecovery = mlngFKPL_SAPRecovery
		End Get
		Set(ByVal Value As Integer)
			mlngFKPL_SAPRecovery = Value
		End Set
	End Property
	
	Public Property FKPL_SMPCompensation() As Integer
		Get
			FKPL_SMPCompensation = mlngFKPL_SMPCompensation
		End Get
		Set(ByVal Value As Integer)
			mlngFKPL_SMPCompensation = Value
		End Set
	End Property
	
	Public Property FKPL_SMPPaid() As Integer
		Get
			FKPL_SMPPaid = mlngFKPL_SMPPaid
		End Get
		Set(ByVal Value As Integer)
			mlngFKPL_SMPPaid = Value
		End Set
	End Property
	
	Public Property FKPL_SMPRecovery() As Integer
		Get
			FKPL_SMPRecovery = mlngFKPL_SMPRecovery
		End Get
		Set(ByVal Value As Integer)
			mlngFKPL_SMPRecovery = Value
		End Set
	End Property
	
	Public Property FKPL_SPPCompensation() As Integer
		Get
			FKPL_SPPCompensation = mlngFKPL_SPPCompensation
		End Get
		Set(ByVal Value As Integer)
			mlngFKPL_SPPCompensation = Value
		End Set
	End Property
	
	Public Property FKPL_SPPPaid() As Integer
		Get
			FKPL_SPPPaid = mlngFKPL_SPPPaid
		End Get
		Set(ByVal Value As Integer)
			mlngFKPL_SPPPaid = Value
		End Set
	End Property
	
	Public Property FKPL_SPPRecovery() As Integer
		Get
			FKPL_SPPRecovery = mlngFKPL_SPPRecovery
		End Get
		Set(ByVal Value As Integer)
			' Because fields are value types, the getter never returns Nothing. A caller that
			' needs to know whether a value was really loaded cannot tell that from the property
			' alone.
			mlngFKPL_SPPRecovery = Value
		End Set
	End Property
	
	Public Property FKPL_SSPPaid() As Integer
		Get
			FKPL_SSPPaid = mlngFKPL_SSPPaid
		End Get
		Set(ByVal Value As Integer)
			mlngFKPL_SSPPaid = Value
		End Set
	End Property
	
	Public Property FKPL_SSPRecovery() As Integer
		Get
			FKPL_SSPRecovery = mlngFKPL_SSPRecovery
		End Get
		Set(ByVal Value As Integer)
			mlngFKPL_SSPRecovery = Value
		End Set
	End Property
	
	Public Property FKPL_ShPPCompensation() As Integer
		Get
			FKPL_ShPPCompensation = mlngFKPL_ShPPCompensation
		End Get
		Set(ByVal Value As Integer)
			mlngFKPL_ShPPCompensation = Value
		End Set
	End Property
	
	Public Property FKPL_ShPPPaid() As Integer
		Get
			FKPL_ShPPPaid = mlngFKPL_ShPPPaid
		End Get
		Set(ByVal Value As Integer)
			mlngFKPL_ShPPPaid = Value
		End Set
	End Property
	
	Public Property FKPL_ShPPRecovery() As Integer
		Get
			FKPL_ShPPRecovery = mlngFKPL_ShPPRecovery
		End Get
		Set(ByVal Value As Integer)
			mlngFKPL_ShPPRecovery = Value
		End Set
	End Property
	
	Public Property FKPL_TotalGrossPay() As Integer
		Get
			FKPL_TotalGrossPay = mlngFKPL_TotalGrossPay
		End Get
		Set(ByVal Value As Integer)
			' This is the last setter, and it behaves like every other: plain assignment, no
			' event, no notification, and no recalculation of any other member.
			mlngFKPL_TotalGrossPay = Value
		End Set
	End Property
End Class
