Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one LUSender row. Unlike the other records, it has no Modifiable flag.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsLUSender_NET.clsLUSender")> Public Class clsLUSender
	
	'Description of this class module's purpose:
	' Data buisness class for the LUSender table.
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsLUSender"
	
	'Local variable to hold Property values.
	
	'Properties
	Private mlngPKLUSender As Integer
	''' <summary>
	''' Until set, the integers are 0 and Sender is Nothing rather than an empty string.
	''' </summary>
	Private mlngSortOrder As Integer
	Private mstrSender As String
	
	Public Property PKLUSender() As Integer
		Get
			PKLUSender = mlngPKLUSender
		End Get
		Set(ByVal Value As Integer)
			mlngPKLUSender = Value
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
	
	Public Property Sender() As String
		Get
			Sender = mstrSender
		End Get
		Set(ByVal Value As String)
			mstrSender = Value
		End Set
	End Property
End Class
