Option Strict Off
Option Explicit On
''' <summary>
''' Data buisness class for the LUPayFrequency table.
''' </summary>
''' <remarks></remarks>
''' <summary>
''' Plain property holder for one LUPayFrequency row. No setter validates its value or checks it
''' against the others.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsLUPayFrequency_NET.clsLUPayFrequency")> Public Class clsLUPayFrequency
	
	'Description of this class module's purpose:
	' Data buisness class for the LUPayFrequency table.
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsLUPayFrequency"
	
	'Local variable to hold Property values.
	
	'Properties
	Private mlngPKLUPayFrequency As Integer
	''' <summary>
	''' Fields start at their type defaults: 0 for the integers and False for Modifiable.
	''' </summary>
	Private mlngSortOrder As Integer
	Private mblnModifiable As Boolean
	''' <summary>
	''' Stays Nothing rather than an empty string until PayFrequency is set.
	''' </summary>
	Private mstrPayFrequency As String
	
	Public Property PKLUPayFrequency() As Integer
		Get
			PKLUPayFrequency = mlngPKLUPayFrequency
		End Get
		Set(ByVal Value As Integer)
			mlngPKLUPayFrequency = Value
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
	
	Public Property PayFrequency() As String
		Get
			PayFrequency = mstrPayFrequency
		End Get
		Set(ByVal Value As String)
			mstrPayFrequency = Value
		End Set
	End Property
End Class
