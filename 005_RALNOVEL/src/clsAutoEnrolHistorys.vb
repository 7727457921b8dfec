Option Strict Off
Option Explicit On
''' <summary>
''' Keyed collection of clsAutoEnrolHistory records. Positions are 1-based, and every member relies on the
''' collection created in the constructor.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsAutoEnrolHistorys_NET.clsAutoEnrolHistorys")> Public Class clsAutoEnrolHistorys
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsAutoEnrolHistorys"
	
	'Collections declarations
	Private mcolAutoEnrolHistory As Collection
	
	'The CollectionObj property points back to this object.
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolAutoEnrolHistory
		End Get
	End Property
	
	
	'Collection Object management
	Public Function Add(Optional ByVal vstrKey As String = "") As clsAutoEnrolHistory
		'Creates a new AutoEnrolHistory object.
		' The optional property vstrKey can be used to set the Key of the object being added.
		' If not specified the collections default behaviour is used.
		
		On Error GoTo Add_Err
		
		Dim pobjAutoEnrolHistory As clsAutoEnrolHistory
		pobjAutoEnrolHistory = New clsAutoEnrolHistory
		
		If Len(vstrKey) = 0 Then
			mcolAutoEnrolHistory.Add(pobjAutoEnrolHistory)
		Else
			mcolAutoEnrolHistory.Add(pobjAutoEnrolHistory, vstrKey)
		End If
		
		Add = pobjAutoEnrolHistory
		pobjAutoEnrolHistory = Nothing
		
		Exit Function
Add_Err: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsAutoEnrolHistorys.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
		End With
		
	End Function
	
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsAutoEnrolHistory
		'Used to retrieve AutoEnrolHistorys from the collection when the index or
		' the key is known.
		
		Get
			Item = mcolAutoEnrolHistory.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		'Used to retrieve the number of AutoEnrolHistorys in the collection
		Get
			Count = mcolAutoEnrolHistory.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolAutoEnrolHistory.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim intIndex As Integer
		
		' Counting down means each removal never shifts an index still to be visited.
		For intIndex = mcolAutoEnrolHistory.Count To 1 Step -1
			mcolAutoEnrolHistory.Remove(intIndex)
		Next 
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		mcolAutoEnrolHistory = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
End Class
