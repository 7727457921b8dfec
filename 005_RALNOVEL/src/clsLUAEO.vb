Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one LUAEO row (table tblLUAEO): one property per column, named as the
''' column without its type prefix, as clsQTACBL fills it. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsLUAEO_NET.clsLUAEO")> Public Class clsLUAEO
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsLUAEO"
	
	'Properties
	Private mlngPKLUAEO As Integer
	Private mlngSortOrder As Integer
	Private mlngFKLUAEOIssuingBody As Integer
	Private mstrDescription As String
	Private mblnCFDeficit As Boolean
	
	Public Property PKLUAEO() As Integer
		Get
			PKLUAEO = mlngPKLUAEO
		End Get
		Set(ByVal Value As Integer)
			mlngPKLUAEO = Value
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
	
	Public Property FKLUAEOIssuingBody() As Integer
		Get
			FKLUAEOIssuingBody = mlngFKLUAEOIssuingBody
		End Get
		Set(ByVal Value As Integer)
			mlngFKLUAEOIssuingBody = Value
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
	
	Public Property CFDeficit() As Boolean
		Get
			CFDeficit = mblnCFDeficit
		End Get
		Set(ByVal Value As Boolean)
			mblnCFDeficit = Value
		End Set
	End Property
End Class
