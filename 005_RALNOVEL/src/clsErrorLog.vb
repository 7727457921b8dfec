Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one ErrorLog row (table tblErrorLog):
''' the columns that the migration utility reads, each named as the column without its type
''' prefix, as clsQTACBL fills them. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsErrorLog_NET.clsErrorLog")> Public Class clsErrorLog
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsErrorLog"
	
	'Properties
	Private mlngPKErrorLog As Integer
	
	Public Property PKErrorLog() As Integer
		Get
			PKErrorLog = mlngPKErrorLog
		End Get
		Set(ByVal Value As Integer)
			mlngPKErrorLog = Value
		End Set
	End Property
End Class
