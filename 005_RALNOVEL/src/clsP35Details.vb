Option Strict Off
Option Explicit On
''' <summary>
''' Keyed collection of clsP35Detail records. Positions are 1-based, and every member relies on the
''' collection created in the constructor.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsP35Details_NET.clsP35Details")> Public Class clsP35Details
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsP35Details"
	
	'Collections declarations
	Private mcolP35Detail As Collection
	
	'The CollectionObj property points back to this object.
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolP35Detail
		End Get
	End Property
	
	
	'Collection Object management
	Public Function Add(Optional ByVal vstrKey As String = "") As clsP35Detail
		'Creates a new P35Detail object.
		' The optional property vstrKey can be used to set the Key of the object being added.
		' If not specified the collections default behaviour is used.
		
		On Error GoTo Add_Err
		
		Dim pobjP35Detail As clsP35Detail
		pobjP35Detail = New clsP35Detail
		
		If Len(vstrKey) = 0 Then
			mcolP35Detail.Add(pobjP35Detail)
		Else
			mcolP35Detail.Add(pobjP35Detail, vstrKey)
		End If
		
		Add = pobjP35Detail
		pobjP35Detail = Nothing
		
		Exit Function
Add_Err: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsP35Details.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
		End With
		
	End Function
	
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsP35Detail
		'Used to retrieve P35Details from the collection when the index or
		' the key is known.
		
		Get
			Item = mcolP35Detail.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		'Used to retrieve the number of P35Details in the collection
		Get
			Count = mcolP35Detail.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolP35Detail.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim intIndex As Integer
		
		' Counting down means each removal never shifts an index still to be visited.
		For intIndex = mcolP35Detail.Count To 1 Step -1
			mcolP35Detail.Remove(intIndex)
		Next 
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		mcolP35Detail = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
End Class
