Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one LUBACSFileFormat row (table tblLUBACSFileFormat):
''' the columns that the migration utility reads, each named as the column without its type
''' prefix, as clsQTACBL fills them. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsLUBACSFileFormat_NET.clsLUBACSFileFormat")> Public Class clsLUBACSFileFormat
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsLUBACSFileFormat"
	
	'Properties
	Private mlngPKLUBACSFileFormat As Integer
	Private mstrBACSFileFormat As String
	
	Public Property PKLUBACSFileFormat() As Integer
		Get
			PKLUBACSFileFormat = mlngPKLUBACSFileFormat
		End Get
		Set(ByVal Value As Integer)
			mlngPKLUBACSFileFormat = Value
		End Set
	End Property
	
	Public Property BACSFileFormat() As String
		Get
			BACSFileFormat = mstrBACSFileFormat
		End Get
		Set(ByVal Value As String)
			mstrBACSFileFormat = Value
		End Set
	End Property
End Class
