Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one LUPayrollStatus row. No setter validates its value or checks it
''' against the others.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsLUPayrollStatus_NET.clsLUPayrollStatus")> Public Class clsLUPayrollStatus
	
	'Description of this class module's purpose:
	' Data buisness class for the LUPayrollStatus table.
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsLUPayrollStatus"
	
	'Local variable to hold Property values.
	
	'Properties
	Private mlngPKLUPayrollStatus As Integer
	''' <summary>
	''' Until set, the integers are 0 and Modifiable is False.
	''' </summary>
	Private mlngSortOrder As Integer
	Private mblnModifiable As Boolean
	''' <summary>
	''' Stays Nothing rather than an empty string until PayrollStatus is set.
	''' </summary>
	Private mstrPayrollStatus As String
	
	Public Property PKLUPayrollStatus() As Integer
		Get
			PKLUPayrollStatus = mlngPKLUPayrollStatus
		End Get
		Set(ByVal Value As Integer)
			mlngPKLUPayrollStatus = Value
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
	
	Public Property PayrollStatus() As String
		Get
			PayrollStatus = mstrPayrollStatus
		End Get
		Set(ByVal Value As String)
			mstrPayrollStatus = Value
		End Set
	End Property
End Class
