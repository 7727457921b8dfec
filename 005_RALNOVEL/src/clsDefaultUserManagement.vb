Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one DefaultUserManagement row (table tblDefaultUserManagement):
''' the columns that the migration utility reads, each named as the column without its type
''' prefix, as clsQTACBL fills them. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsDefaultUserManagement_NET.clsDefaultUserManagement")> Public Class clsDefaultUserManagement
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsDefaultUserManagement"
	
	'Properties
	Private mlngPKDefaultUserManagement As Integer
	
	Public Property PKDefaultUserManagement() As Integer
		Get
			PKDefaultUserManagement = mlngPKDefaultUserManagement
		End Get
		Set(ByVal Value As Integer)
			mlngPKDefaultUserManagement = Value
		End Set
	End Property
End Class
