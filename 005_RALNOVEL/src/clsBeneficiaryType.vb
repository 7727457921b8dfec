Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one BeneficiaryType row (table tblBeneficiaryType):
''' the columns that the migration utility reads, each named as the column without its type
''' prefix, as clsQTACBL fills them. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsBeneficiaryType_NET.clsBeneficiaryType")> Public Class clsBeneficiaryType
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsBeneficiaryType"
	
	'Properties
	Private mlngPKBeneficiaryType As Integer
	Private mstrBeneficiaryType As String
	
	Public Property PKBeneficiaryType() As Integer
		Get
			PKBeneficiaryType = mlngPKBeneficiaryType
		End Get
		Set(ByVal Value As Integer)
			mlngPKBeneficiaryType = Value
		End Set
	End Property
	
	Public Property BeneficiaryType() As String
		Get
			BeneficiaryType = mstrBeneficiaryType
		End Get
		Set(ByVal Value As String)
			mstrBeneficiaryType = Value
		End Set
	End Property
End Class
