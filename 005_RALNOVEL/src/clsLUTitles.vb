Option Strict Off
Option Explicit On
''' <summary>
''' Keyed collection of clsLUTitle records. Positions are 1-based, and every member relies on the
''' collection created in the constructor.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsLUTitles_NET.clsLUTitles")> Public Class clsLUTitles
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsLUTitles"
	
	'Collections declarations
	Private mcolLUTitle As Collection
	
	'The CollectionObj property points back to this object.
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolLUTitle
		End Get
	End Property
	
	
	'Collection Object management
	Public Function Add(Optional ByVal vstrKey As String = "") As clsLUTitle
		'Creates a new LUTitle object.
		' The optional property vstrKey can be used to set the Key of the object being added.
		' If not specified the collections default behaviour is used.
		
		On Error GoTo Add_Err
		
		Dim pobjLUTitle As clsLUTitle
		pobjLUTitle = New clsLUTitle
		
		If Len(vstrKey) = 0 Then
			mcolLUTitle.Add(pobjLUTitle)
		Else
			mcolLUTitle.Add(pobjLUTitle, vstrKey)
		End If
		
		Add = pobjLUTitle
		pobjLUTitle = Nothing
		
		Exit Function
Add_Err: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsLUTitles.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
		End With
		
	End Function
	
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsLUTitle
		'Used to retrieve LUTitles from the collection when the index or
		' the key is known.
		
		Get
			Item = mcolLUTitle.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		'Used to retrieve the number of LUTitles in the collection
		Get
			Count = mcolLUTitle.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolLUTitle.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim intIndex As Integer
		
		' Counting down means each removal never shifts an index still to be visited.
		For intIndex = mcolLUTitle.Count To 1 Step -1
			mcolLUTitle.Remove(intIndex)
		Next 
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		mcolLUTitle = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
End Class
