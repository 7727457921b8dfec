Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one PensionExportGroup row (table tblPensionExportGroup):
''' the columns that the migration utility reads, each named as the column without its type
''' prefix, as clsQTACBL fills them. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsPensionExportGroup_NET.clsPensionExportGroup")> Public Class clsPensionExportGroup
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsPensionExportGroup"
	
	'Properties
	Private mlngPKPensionExportGroup As Integer
	Private mstrRowGroup As String
	
	Public Property PKPensionExportGroup() As Integer
		Get
			PKPensionExportGroup = mlngPKPensionExportGroup
		End Get
		Set(ByVal Value As Integer)
			mlngPKPensionExportGroup = Value
		End Set
	End Property
	
	Public Property RowGroup() As String
		Get
			RowGroup = mstrRowGroup
		End Get
		Set(ByVal Value As String)
			mstrRowGroup = Value
		End Set
	End Property
End Class
