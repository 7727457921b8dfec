Option Strict Off
Option Explicit On
''' <summary>
''' Data buisness class for the LUTaxYear table.
''' </summary>
''' <remarks></remarks>
''' <summary>
''' Plain property holder for one LUTaxYear row. No setter validates its value or checks it against
''' the others.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsLUTaxYear_NET.clsLUTaxYear")> Public Class clsLUTaxYear
	
	'Description of this class module's purpose:
	' Data buisness class for the LUTaxYear table.
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsLUTaxYear"
	
	'Local variable to hold Property values.
	
	'Properties
	Private mlngPKLUTaxYear As Integer
	''' <summary>
	''' Until set, the integers are 0 and Modifiable is False.
	''' </summary>
	Private mlngSortOrder As Integer
	Private mblnModifiable As Boolean
	''' <summary>
	''' TaxYear is free text with no format check. It stays Nothing until set.
	''' </summary>
	Private mstrTaxYear As String
	
	Public Property PKLUTaxYear() As Integer
		Get
			PKLUTaxYear = mlngPKLUTaxYear
		End Get
		Set(ByVal Value As Integer)
			mlngPKLUTaxYear = Value
		End Set
	End Property
	
	Public Property SortOrder() As Integer
		Get
			SortOrder = mlngSortOrder
		End Get
		Set(ByVal Value As Integer)
			mlngSortOrder = Value
		End Set
	End Property
	
	Public Property Modifiable() As Boolean
		Get
			Modifiable = mblnModifiable
		End Get
		Set(ByVal Value As Boolean)
			mblnModifiable = Value
		End Set
	End Property
	
	Public Property TaxYear() As String
		Get
			TaxYear = mstrTaxYear
		End Get
		Set(ByVal Value As String)
			mstrTaxYear = Value
		End Set
	End Property
End Class
