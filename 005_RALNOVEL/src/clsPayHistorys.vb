Option Strict Off
Option Explicit On
''' <summary>
''' Keyed collection of clsPayHistory records. Positions are 1-based, and every member relies on the
''' collection created in the constructor.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsPayHistorys_NET.clsPayHistorys")> Public Class clsPayHistorys
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsPayHistorys"
	
	'Collections declarations
	Private mcolPayHistory As Collection
	
	'The CollectionObj property points back to this object.
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolPayHistory
		End Get
	End Property
	
	
	'Collection Object management
	Public Function Add(Optional ByVal vstrKey As String = "") As clsPayHistory
		'Creates a new PayHistory object.
		' The optional property vstrKey can be used to set the Key of the object being added.
		' If not specified the collections default behaviour is used.
		
		On Error GoTo Add_Err
		
		Dim pobjPayHistory As clsPayHistory
		pobjPayHistory = New clsPayHistory
		
		If Len(vstrKey) = 0 Then
			mcolPayHistory.Add(pobjPayHistory)
		Else
			mcolPayHistory.Add(pobjPayHistory, vstrKey)
		End If
		
		Add = pobjPayHistory
		pobjPayHistory = Nothing
		
		Exit Function
Add_Err: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsPayHistorys.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
		End With
		
	End Function
	
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsPayHistory
		'Used to retrieve PayHistorys from the collection when the index or
		' the key is known.
		
		Get
			Item = mcolPayHistory.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		'Used to retrieve the number of PayHistorys in the collection
		Get
			Count = mcolPayHistory.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolPayHistory.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim intIndex As Integer
		
		' Counting down means each removal never shifts an index still to be visited.
		For intIndex = mcolPayHistory.Count To 1 Step -1
			mcolPayHistory.Remove(intIndex)
		Next 
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		mcolPayHistory = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
End Class
