Option Strict Off
Option Explicit On
''' <summary>
''' Plain property holder for one Report row (table tblReport):
''' the columns that the migration utility reads, each named as the column without its type
''' prefix, as clsQTACBL fills them. No setter validates its value.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsReport_NET.clsReport")> Public Class clsReport
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsReport"
	
	'Properties
	Private mlngPKReport As Integer
	Private mblnPayslipReport As Boolean
	Private mlngReportNumber As Integer
	Private mstrReportName As String
	Private mstrPrinterName As String
	Private mlngPaperSize As Integer
	Private mlngPaperBin As Integer
	Private mlngDuplex As Integer
	
	Public Property PKReport() As Integer
		Get
			PKReport = mlngPKReport
		End Get
		Set(ByVal Value As Integer)
			mlngPKReport = Value
		End Set
	End Property
	
	Public Property PayslipReport() As Boolean
		Get
			PayslipReport = mblnPayslipReport
		End Get
		Set(ByVal Value As Boolean)
			mblnPayslipReport = Value
		End Set
	End Property
	
	Public Property ReportNumber() As Integer
		Get
			ReportNumber = mlngReportNumber
		End Get
		Set(ByVal Value As Integer)
			mlngReportNumber = Value
		End Set
	End Property
	
	Public Property ReportName() As String
		Get
			ReportName = mstrReportName
		End Get
		Set(ByVal Value As String)
			mstrReportName = Value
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
	
	Public Property PaperSize() As Integer
		Get
			PaperSize = mlngPaperSize
		End Get
		Set(ByVal Value As Integer)
			mlngPaperSize = Value
		End Set
	End Property
	
	Public Property PaperBin() As Integer
		Get
			PaperBin = mlngPaperBin
		End Get
		Set(ByVal Value As Integer)
			mlngPaperBin = Value
		End Set
	End Property
	
	Public Property Duplex() As Integer
		Get
			Duplex = mlngDuplex
		End Get
		Set(ByVal Value As Integer)
			mlngDuplex = Value
		End Set
	End Property
End Class
