Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one ErrorLog row (table tblErrorLog): one property per column, named as the
''' column without its type prefix, as clsQTACBL fills it. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsErrorLog_NET.clsErrorLog")> Public Class clsErrorLog
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsErrorLog"
	
	'Properties
	Private mlngPKErrorLog As Integer
	Private mstrErrorMessage As String
	
	Public Property PKErrorLog() As Integer
		Get
			PKErrorLog = mlngPKErrorLog
		End Get
		Set(ByVal Value As Integer)
			mlngPKErrorLog = Value
		End Set
	End Property
	
	Public Property ErrorMessage() As String
		Get
			ErrorMessage = mstrErrorMessage
		End Get
		Set(ByVal Value As String)
			mstrErrorMessage = Value
		End Set
	End Property
End Class
