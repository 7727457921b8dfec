Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one TaxDistrict row (table tblTaxDistrict):
''' the columns that the migration utility reads, each named as the column without its type
''' prefix, as clsQTACBL fills them. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsTaxDistrict_NET.clsTaxDistrict")> Public Class clsTaxDistrict
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsTaxDistrict"
	
	'Properties
	Private mlngPKTaxDistrict As Integer
	Private mstrDescription As String
	Private mstrTaxDistrict As String
	
	Public Property PKTaxDistrict() As Integer
		Get
			PKTaxDistrict = mlngPKTaxDistrict
		End Get
		Set(ByVal Value As Integer)
			mlngPKTaxDistrict = Value
		End Set
	End Property
	
	Public Property Description() As String
		Get
			Description = mstrDescription
		End Get
		Set(ByVal Value As String)
			mstrDescription = Value
		End Set
	End Property
	
	Public Property TaxDistrict() As String
		Get
			TaxDistrict = mstrTaxDistrict
		End Get
		Set(ByVal Value As String)
			mstrTaxDistrict = Value
		End Set
	End Property
End Class
