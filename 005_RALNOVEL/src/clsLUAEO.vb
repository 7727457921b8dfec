Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one LUAEO row (table tblLUAEO):
''' the columns that the migration utility reads, each named as the column without its type
''' prefix, as clsQTACBL fills them. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsLUAEO_NET.clsLUAEO")> Public Class clsLUAEO
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsLUAEO"
	
	'Properties
	Private mlngPKLUAEO As Integer
	Private mstrDescription As String
	
	Public Property PKLUAEO() As Integer
		Get
			PKLUAEO = mlngPKLUAEO
		End Get
		Set(ByVal Value As Integer)
			mlngPKLUAEO = Value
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
End Class
