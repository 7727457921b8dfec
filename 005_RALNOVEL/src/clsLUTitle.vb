Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one LUTitle row. No setter validates its value or checks it against
''' the others.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsLUTitle_NET.clsLUTitle")> Public Class clsLUTitle
	
	'Description of this class module's purpose:
	' Data buisness class for the LUTitle table.
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsLUTitle"
	
	'Local variable to hold Property values.
	
	'Properties
	Private mlngPKLUTitle As Integer
	''' <summary>
	''' Until set, the integers are 0 and Modifiable is False.
	''' </summary>
	Private mlngSortOrder As Integer
	Private mblnModifiable As Boolean
	Private mstrTitle As String
	''' <summary>
	''' Gender is a plain Integer with no range check, and nothing ties it to Title.
	''' </summary>
	Private mlngGender As Integer
	
	Public Property PKLUTitle() As Integer
		Get
			PKLUTitle = mlngPKLUTitle
		End Get
		Set(ByVal Value As Integer)
			mlngPKLUTitle = Value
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
	
	Public Property Title() As String
		Get
			Title = mstrTitle
		End Get
		Set(ByVal Value As String)
			mstrTitle = Value
		End Set
	End Property
	
	Public Property Gender() As Integer
		Get
			Gender = mlngGender
		End Get
		Set(ByVal Value As Integer)
			mlngGender = Value
		End Set
	End Property
End Class
