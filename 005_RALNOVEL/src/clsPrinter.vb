Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one Printer row (table tblPrinter):
''' every column of the table, each named as the column without its type prefix, as clsQTACBL
''' fills them. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsPrinter_NET.clsPrinter")> Public Class clsPrinter
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsPrinter"
	
	'Properties
	Private mlngPKPrinter As Integer
	Private mstrDeviceName As String
	Private mstrPrinterName As String
	
	Public Property PKPrinter() As Integer
		Get
			PKPrinter = mlngPKPrinter
		End Get
		Set(ByVal Value As Integer)
			mlngPKPrinter = Value
		End Set
	End Property
	
	Public Property DeviceName() As String
		Get
			DeviceName = mstrDeviceName
		End Get
		Set(ByVal Value As String)
			mstrDeviceName = Value
		End Set
	End Property
	
	Public Property PrinterName() As String
		Get
			PrinterName = mstrPrinterName
		End Get
		Set(ByVal Value As String)
			mstrPrinterName = Value
		End Set
	End Property
End Class
