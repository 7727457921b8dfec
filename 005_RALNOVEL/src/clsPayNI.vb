Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one PayNI row (table tblPayNI):
''' the columns that the migration utility reads, each named as the column without its type
''' prefix, as clsQTACBL fills them. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsPayNI_NET.clsPayNI")> Public Class clsPayNI
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsPayNI"
	
	'Properties
	Private mlngPKPayNI As Integer
	Private mdblNIGrs As Double
	
	Public Property PKPayNI() As Integer
		Get
			PKPayNI = mlngPKPayNI
		End Get
		Set(ByVal Value As Integer)
			mlngPKPayNI = Value
		End Set
	End Property
	
	Public Property NIGrs() As Double
		Get
			NIGrs = mdblNIGrs
		End Get
		Set(ByVal Value As Double)
			mdblNIGrs = Value
		End Set
	End Property
End Class
