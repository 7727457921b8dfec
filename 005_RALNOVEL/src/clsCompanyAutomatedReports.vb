Option Strict Off
Option Explicit On
''' <summary>
''' Keyed collection of clsCompanyAutomatedReport records. Positions are 1-based, and every member relies on the
''' collection created in the constructor.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsCompanyAutomatedReports_NET.clsCompanyAutomatedReports")> Public Class clsCompanyAutomatedReports
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsCompanyAutomatedReports"
	
	'Collections declarations
	Private mcolCompanyAutomatedReport As Collection
	
	'The CollectionObj property points back to this object.
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolCompanyAutomatedReport
		End Get
	End Property
	
	
	'Collection Object management
	Public Function Add(Optional ByVal vstrKey As String = "") As clsCompanyAutomatedReport
		'Creates a new CompanyAutomatedReport object.
		' The optional property vstrKey can be used to set the Key of the object being added.
		' If not specified the collections default behaviour is used.
		
		On Error GoTo Add_Err
		
		Dim pobjCompanyAutomatedReport As clsCompanyAutomatedReport
		pobjCompanyAutomatedReport = New clsCompanyAutomatedReport
		
		If Len(vstrKey) = 0 Then
			mcolCompanyAutomatedReport.Add(pobjCompanyAutomatedReport)
		Else
			mcolCompanyAutomatedReport.Add(pobjCompanyAutomatedReport, vstrKey)
		End If
		
		Add = pobjCompanyAutomatedReport
		pobjCompanyAutomatedReport = Nothing
		
		Exit Function
Add_Err: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsCompanyAutomatedReports.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
		End With
		
	End Function
	
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsCompanyAutomatedReport
		'Used to retrieve CompanyAutomatedReports from the collection when the index or
		' the key is known.
		
		Get
			Item = mcolCompanyAutomatedReport.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		'Used to retrieve the number of CompanyAutomatedReports in the collection
		Get
			Count = mcolCompanyAutomatedReport.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolCompanyAutomatedReport.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim intIndex As Integer
		
		' Counting down means each removal never shifts an index still to be visited.
		For intIndex = mcolCompanyAutomatedReport.Count To 1 Step -1
			mcolCompanyAutomatedReport.Remove(intIndex)
		Next 
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		mcolCompanyAutomatedReport = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
End Class
