Option Strict Off
Option Explicit On
''' <summary>
''' Keyed collection of clsPrinterReport records. Positions are 1-based, and every member relies on the
''' collection created in the constructor.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsPrinterReports_NET.clsPrinterReports")> Public Class clsPrinterReports
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsPrinterReports"
	
	'Collections declarations
	Private mcolPrinterReport As Collection
	
	'The CollectionObj property points back to this object.
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolPrinterReport
		End Get
	End Property
	
	
	'Collection Object management
	Public Function Add(Optional ByVal vstrKey As String = "") As clsPrinterReport
		'Creates a new PrinterReport object.
		' The optional property vstrKey can be used to set the Key of the object being added.
		' If not specified the collections default behaviour is used.
		
		On Error GoTo Add_Err
		
		Dim pobjPrinterReport As clsPrinterReport
		pobjPrinterReport = New clsPrinterReport
		
		If Len(vstrKey) = 0 Then
			mcolPrinterReport.Add(pobjPrinterReport)
		Else
			mcolPrinterReport.Add(pobjPrinterReport, vstrKey)
		End If
		
		Add = pobjPrinterReport
		pobjPrinterReport = Nothing
		
		Exit Function
Add_Err: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsPrinterReports.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
		End With
		
	End Function
	
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsPrinterReport
		'Used to retrieve PrinterReports from the collection when the index or
		' the key is known.
		
		Get
			Item = mcolPrinterReport.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		'Used to retrieve the number of PrinterReports in the collection
		Get
			Count = mcolPrinterReport.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolPrinterReport.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim intIndex As Integer
		
		' Counting down means each removal never shifts an index still to be visited.
		For intIndex = mcolPrinterReport.Count To 1 Step -1
			mcolPrinterReport.Remove(intIndex)
		Next 
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		mcolPrinterReport = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
End Class
