Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one PrinterReport row (table tblPrinterReport):
''' the columns that the migration utility reads, each named as the column without its type
''' prefix, as clsQTACBL fills them. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsPrinterReport_NET.clsPrinterReport")> Public Class clsPrinterReport
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsPrinterReport"
	
	'Properties
	Private mlngPKPrinterReport As Integer
	Private mlngFKPrinter As Integer
	Private mlngFKReport As Integer
	Private mlngMarginOffsetLeft As Integer
	Private mlngMarginOffsetTop As Integer
	
	Public Property PKPrinterReport() As Integer
		Get
			PKPrinterReport = mlngPKPrinterReport
		End Get
		Set(ByVal Value As Integer)
			mlngPKPrinterReport = Value
		End Set
	End Property
	
	Public Property FKPrinter() As Integer
		Get
			FKPrinter = mlngFKPrinter
		End Get
		Set(ByVal Value As Integer)
			mlngFKPrinter = Value
		End Set
	End Property
	
	Public Property FKReport() As Integer
		Get
			FKReport = mlngFKReport
		End Get
		Set(ByVal Value As Integer)
			mlngFKReport = Value
		End Set
	End Property
	
	Public Property MarginOffsetLeft() As Integer
		Get
			MarginOffsetLeft = mlngMarginOffsetLeft
		End Get
		Set(ByVal Value As Integer)
			mlngMarginOffsetLeft = Value
		End Set
	End Property
	
	Public Property MarginOffsetTop() As Integer
		Get
			MarginOffsetTop = mlngMarginOffsetTop
		End Get
		Set(ByVal Value As Integer)
			mlngMarginOffsetTop = Value
		End Set
	End Property
End Class
