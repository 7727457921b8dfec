Option Strict Off
Option Explicit On
''' <summary>
''' Keyed collection of clsLocation records. Positions are 1-based, and every member relies on the
''' collection created in the constructor.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsLocations_NET.clsLocations")> Public Class clsLocations
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsLocations"
	
	'Collections declarations
	Private mcolLocation As Collection
	
	'The CollectionObj property points back to this object.
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolLocation
		End Get
	End Property
	
	
	'Collection Object management
	Public Function Add(Optional ByVal vstrKey As String = "") As clsLocation
		'Creates a new Location object.
		' The optional property vstrKey can be used to set the Key of the object being added.
		' If not specified the collections default behaviour is used.
		
		On Error GoTo Add_Err
		
		Dim pobjLocation As clsLocation
		pobjLocation = New clsLocation
		
		If Len(vstrKey) = 0 Then
			mcolLocation.Add(pobjLocation)
		Else
			mcolLocation.Add(pobjLocation, vstrKey)
		End If
		
		Add = pobjLocation
		pobjLocation = Nothing
		
		Exit Function
Add_Err: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsLocations.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
		End With
		
	End Function
	
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsLocation
		'Used to retrieve Locations from the collection when the index or
		' the key is known.
		
		Get
			Item = mcolLocation.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		'Used to retrieve the number of Locations in the collection
		Get
			Count = mcolLocation.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolLocation.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim intIndex As Integer
		
		' Counting down means each removal never shifts an index still to be visited.
		For intIndex = mcolLocation.Count To 1 Step -1
			mcolLocation.Remove(intIndex)
		Next 
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		mcolLocation = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
End Class
