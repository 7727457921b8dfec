' Holds the values of one pension scheme type row in private fields behind get/set properties, and
' no setter validates or cross-checks what it stores.
Option Strict Off
Option Explicit On
<System.Runtime.InteropServices.ProgId("clsLUPensionSchemeType_NET.clsLUPensionSchemeType")> Public Class clsLUPensionSchemeType
	
	'Description of this class module's purpose:
	' Data buisness class for the LUPensionSchemeType table.
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsLUPensionSchemeType"
	
	'Local variable to hold Property values.
	
	'Properties
	Private mlngPKLUPensionSchemeType As Integer
	Private mlngSortOrder As Integer
	Private mblnModifiable As Boolean
	''' <summary>
	''' Stays Nothing until the setter runs, so a caller reading it before assignment must allow for
	''' a null string.
	''' </summary>
	Private mstrDescription As String
	''' <summary>
	''' MainPension and AdditionalPension are stored independently, so this class lets both be True
	''' or both be False at once.
	''' </summary>
	Private mblnMainPension As Boolean
	Private mblnAdditionalPension As Boolean
	
	''' <summary>
	''' Reads 0 until it is assigned, because the backing Integer field starts at its default value.
	''' </summary>
	Public Property PKLUPensionSchemeType() As Integer
		Get
			PKLUPensionSchemeType = mlngPKLUPensionSchemeType
		End Get
		Set(ByVal Value As Integer)
			mlngPKLUPensionSchemeType = Value
		End Set
	End Property
	
	Public Property SortOrder() As Integer
		Get
			SortOrder = mlngSortOrder
		End Get
		Set(ByVal Value As Integer)
			' Any Integer is accepted here, including negatives or a value already used by another
			' row.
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
	
	Public Property Description() As String
		Get
			Description = mstrDescription
		End Get
		Set(ByVal Value As String)
			mstrDescription = Value
		End Set
	End Property
	
	Public Property MainPension() As Boolean
		Get
			MainPension = mblnMainPension
		End Get
		Set(ByVal Value As Boolean)
			mblnMainPension = Value
		End Set
	End Property
	
	Public Property AdditionalPension() As Boolean
		Get
			AdditionalPension = mblnAdditionalPension
		End Get
		Set(ByVal Value As Boolean)
			mblnAdditionalPension = Value
		End Set
	End Property
End Class
