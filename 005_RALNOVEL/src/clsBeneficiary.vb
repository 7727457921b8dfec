Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one Beneficiary row (table tblBeneficiary):
''' the columns that the migration utility reads, each named as the column without its type
''' prefix, as clsQTACBL fills them. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsBeneficiary_NET.clsBeneficiary")> Public Class clsBeneficiary
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsBeneficiary"
	
	'Properties
	Private mlngPKBeneficiary As Integer
	Private mlngFKBeneficiaryType As Integer
	Private mstrBeneficiary As String
	
	Public Property PKBeneficiary() As Integer
		Get
			PKBeneficiary = mlngPKBeneficiary
		End Get
		Set(ByVal Value As Integer)
			mlngPKBeneficiary = Value
		End Set
	End Property
	
	Public Property FKBeneficiaryType() As Integer
		Get
			FKBeneficiaryType = mlngFKBeneficiaryType
		End Get
		Set(ByVal Value As Integer)
			mlngFKBeneficiaryType = Value
		End Set
	End Property
	
	Public Property Beneficiary() As String
		Get
			Beneficiary = mstrBeneficiary
		End Get
		Set(ByVal Value As String)
			mstrBeneficiary = Value
		End Set
	End Property
End Class
