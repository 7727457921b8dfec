Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one PensionExportDetail row (table tblPensionExportDetail):
''' the columns that the migration utility reads, each named as the column without its type
''' prefix, as clsQTACBL fills them. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsPensionExportDetail_NET.clsPensionExportDetail")> Public Class clsPensionExportDetail
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsPensionExportDetail"
	
	'Properties
	Private mlngPKPensionExportDetail As Integer
	Private mstrColumnName As String
	Private mlngRowOrder As Integer
	Private mlngFKPensionExport As Integer
	Private mlngFKPensionExportField As Integer
	Private mlngFKPensionExportGroup As Integer
	
	Public Property PKPensionExportDetail() As Integer
		Get
			PKPensionExportDetail = mlngPKPensionExportDetail
		End Get
		Set(ByVal Value As Integer)
			mlngPKPensionExportDetail = Value
		End Set
	End Property
	
	Public Property ColumnName() As String
		Get
			ColumnName = mstrColumnName
		End Get
		Set(ByVal Value As String)
			mstrColumnName = Value
		End Set
	End Property
	
	Public Property RowOrder() As Integer
		Get
			RowOrder = mlngRowOrder
		End Get
		Set(ByVal Value As Integer)
			mlngRowOrder = Value
		End Set
	End Property
	
	Public Property FKPensionExport() As Integer
		Get
			FKPensionExport = mlngFKPensionExport
		End Get
		Set(ByVal Value As Integer)
			mlngFKPensionExport = Value
		End Set
	End Property
	
	Public Property FKPensionExportField() As Integer
		Get
			FKPensionExportField = mlngFKPensionExportField
		End Get
		Set(ByVal Value As Integer)
			mlngFKPensionExportField = Value
		End Set
	End Property
	
	Public Property FKPensionExportGroup() As Integer
		Get
			FKPensionExportGroup = mlngFKPensionExportGroup
		End Get
		Set(ByVal Value As Integer)
			mlngFKPensionExportGroup = Value
		End Set
	End Property
End Class
