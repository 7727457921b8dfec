Option Strict Off
Option Explicit On
''' <summary>
''' Keyed collection of clsCompanyTwoWeek records. Positions are 1-based, and every member relies on the
''' collection created in the constructor.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsCompanyTwoWeeks_NET.clsCompanyTwoWeeks")> Public Class clsCompanyTwoWeeks
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsCompanyTwoWeeks"
	
	'Collections declarations
	Private mcolCompanyTwoWeek As Collection
	
	'The CollectionObj property points back to this object.
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolCompanyTwoWeek
		End Get
	End Property
	
	
	'Collection Object management
	Public Function Add(Optional ByVal vstrKey As String = "") As clsCompanyTwoWeek
		'Creates a new CompanyTwoWeek object.
		' The optional property vstrKey can be used to set the Key of the object being added.
		' If not specified the collections default behaviour is used.
		
		On Error GoTo Add_Err
		
		Dim pobjCompanyTwoWeek As clsCompanyTwoWeek
		pobjCompanyTwoWeek = New clsCompanyTwoWeek
		
		If Len(vstrKey) = 0 Then
			mcolCompanyTwoWeek.Add(pobjCompanyTwoWeek)
		Else
			mcolCompanyTwoWeek.Add(pobjCompanyTwoWeek, vstrKey)
		End If
		
		Add = pobjCompanyTwoWeek
		pobjCompanyTwoWeek = Nothing
		
		Exit Function
Add_Err: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsCompanyTwoWeeks.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
		End With
		
	End Function
	
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsCompanyTwoWeek
		'Used to retrieve CompanyTwoWeeks from the collection when the index or
		' the key is known.
		
		Get
			Item = mcolCompanyTwoWeek.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		'Used to retrieve the number of CompanyTwoWeeks in the collection
		Get
			Count = mcolCompanyTwoWeek.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolCompanyTwoWeek.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim intIndex As Integer
		
		' Counting down means each removal never shifts an index still to be visited.
		For intIndex = mcolCompanyTwoWeek.Count To 1 Step -1
			mcolCompanyTwoWeek.Remove(intIndex)
		Next 
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		mcolCompanyTwoWeek = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
End Class
