Option Strict Off
Option Explicit On
''' <summary>
''' Data buisness class for the LUPaymentMethod table.
''' </summary>
''' <remarks></remarks>
''' <summary>
''' Plain property holder for one LUPaymentMethod row. No setter validates its value or checks it
''' against the others.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsLUPaymentMethod_NET.clsLUPaymentMethod")> Public Class clsLUPaymentMethod
	
	'Description of this class module's purpose:
	' Data buisness class for the LUPaymentMethod table.
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsLUPaymentMethod"
	
	'Local variable to hold Property values.
	
	'Properties
	Private mlngPKLUPaymentMethod As Integer
	''' <summary>
	''' Fields start at their type defaults: 0 for the integers and False for Modifiable.
	''' </summary>
	Private mlngSortOrder As Integer
	Private mblnModifiable As Boolean
	''' <summary>
	''' Stays Nothing rather than an empty string until PaymentMethod is set.
	''' </summary>
	Private mstrPaymentMethod As String
	
	Public Property PKLUPaymentMethod() As Integer
		Get
			PKLUPaymentMethod = mlngPKLUPaymentMethod
		End Get
		Set(ByVal Value As Integer)
			mlngPKLUPaymentMethod = Value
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
	
	Public Property PaymentMethod() As String
		Get
			PaymentMethod = mstrPaymentMethod
		End Get
		Set(ByVal Value As String)
			mstrPaymentMethod = Value
		End Set
	End Property


End Class
