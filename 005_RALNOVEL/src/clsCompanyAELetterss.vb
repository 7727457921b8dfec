Option Strict Off
Option Explicit On
''' <summary>
''' Keyed collection of clsCompanyAELetters records. Positions are 1-based, and every member relies on the
''' collection created in the constructor.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsCompanyAELetterss_NET.clsCompanyAELetterss")> Public Class clsCompanyAELetterss
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsCompanyAELetterss"
	
	'Collections declarations
	Private mcolCompanyAELetters As Collection
	
	'The CollectionObj property points back to this object.
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolCompanyAELetters
		End Get
	End Property
	
	
	'Collection Object management
	Public Function Add(Optional ByVal vstrKey As String = "") As clsCompanyAELetters
		'Creates a new CompanyAELetters object.
		' The optional property vstrKey can be used to set the Key of the object being added.
		' If not specified the collections default behaviour is used.
		
		On Error GoTo Add_Err
		
		Dim pobjCompanyAELetters As clsCompanyAELetters
		pobjCompanyAELetters = New clsCompanyAELetters
		
		If Len(vstrKey) = 0 Then
			mcolCompanyAELetters.Add(pobjCompanyAELetters)
		Else
			mcolCompanyAELetters.Add(pobjCompanyAELetters, vstrKey)
		End If
		
		Add = pobjCompanyAELetters
		pobjCompanyAELetters = Nothing
		
		Exit Function
Add_Err: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsCompanyAELetterss.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
		End With
		
	End Function
	
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsCompanyAELetters
		'Used to retrieve CompanyAELetterss from the collection when the index or
		' the key is known.
		
		Get
			Item = mcolCompanyAELetters.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		'Used to retrieve the number of CompanyAELetterss in the collection
		Get
			Count = mcolCompanyAELetters.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolCompanyAELetters.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim intIndex As Integer
		
		' Counting down means each removal never shifts an index still to be visited.
		For intIndex = mcolCompanyAELetters.Count To 1 Step -1
			mcolCompanyAELetters.Remove(intIndex)
		Next 
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		mcolCompanyAELetters = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
End Class
