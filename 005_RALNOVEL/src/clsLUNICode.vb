Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one LUNICode row (table tblLUNICode):
''' the columns that the migration utility reads, each named as the column without its type
''' prefix, as clsQTACBL fills them. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsLUNICode_NET.clsLUNICode")> Public Class clsLUNICode
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsLUNICode"
	
	'Properties
	Private mlngPKLUNICode As Integer
	Private mstrNICode As String
	
	Public Property PKLUNICode() As Integer
		Get
			PKLUNICode = mlngPKLUNICode
		End Get
		Set(ByVal Value As Integer)
			mlngPKLUNICode = Value
		End Set
	End Property
	
	Public Property NICode() As String
		Get
			NICode = mstrNICode
		End Get
		Set(ByVal Value As String)
			mstrNICode = Value
		End Set
	End Property
End Class
