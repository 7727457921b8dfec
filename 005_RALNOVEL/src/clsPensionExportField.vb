Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one PensionExportField row (table tblPensionExportField):
''' the columns that the migration utility reads, each named as the column without its type
''' prefix, as clsQTACBL fills them. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsPensionExportField_NET.clsPensionExportField")> Public Class clsPensionExportField
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsPensionExportField"
	
	'Properties
	Private mlngPKPensionExportField As Integer
	Private mstrFieldDescription As String
	
	Public Property PKPensionExportField() As Integer
		Get
			PKPensionExportField = mlngPKPensionExportField
		End Get
		Set(ByVal Value As Integer)
			mlngPKPensionExportField = Value
		End Set
	End Property
	
	Public Property FieldDescription() As String
		Get
			FieldDescription = mstrFieldDescription
		End Get
		Set(ByVal Value As String)
			mstrFieldDescription = Value
		End Set
	End Property
End Class
