Option Strict Off
Option Explicit On
''' <summary>
''' Keyed collection of clsGeneralLedger records. Positions are 1-based, and every member relies on the
''' collection created in the constructor.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsGeneralLedgers_NET.clsGeneralLedgers")> Public Class clsGeneralLedgers
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsGeneralLedgers"
	
	'Collections declarations
	Private mcolGeneralLedger As Collection
	
	'The CollectionObj property points back to this object.
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolGeneralLedger
		End Get
	End Property
	
	
	'Collection Object management
	Public Function Add(Optional ByVal vstrKey As String = "") As clsGeneralLedger
		'Creates a new GeneralLedger object.
		' The optional property vstrKey can be used to set the Key of the object being added.
		' If not specified the collections default behaviour is used.
		
		On Error GoTo Add_Err
		
		Dim pobjGeneralLedger As clsGeneralLedger
		pobjGeneralLedger = New clsGeneralLedger
		
		If Len(vstrKey) = 0 Then
			mcolGeneralLedger.Add(pobjGeneralLedger)
		Else
			mcolGeneralLedger.Add(pobjGeneralLedger, vstrKey)
		End If
		
		Add = pobjGeneralLedger
		pobjGeneralLedger = Nothing
		
		Exit Function
Add_Err: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsGeneralLedgers.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
		End With
		
	End Function
	
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsGeneralLedger
		'Used to retrieve GeneralLedgers from the collection when the index or
		' the key is known.
		
		Get
			Item = mcolGeneralLedger.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		'Used to retrieve the number of GeneralLedgers in the collection
		Get
			Count = mcolGeneralLedger.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolGeneralLedger.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim intIndex As Integer
		
		' Counting down means each removal never shifts an index still to be visited.
		For intIndex = mcolGeneralLedger.Count To 1 Step -1
			mcolGeneralLedger.Remove(intIndex)
		Next 
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		mcolGeneralLedger = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
End Class
