Option Strict Off
Option Explicit On
''' <summary>
''' Keyed collection of clsPayAEO records. Positions are 1-based, and every member relies on the
''' collection created in the constructor.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsPayAEOs_NET.clsPayAEOs")> Public Class clsPayAEOs
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsPayAEOs"
	
	'Collections declarations
	Private mcolPayAEO As Collection
	
	'The CollectionObj property points back to this object.
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolPayAEO
		End Get
	End Property
	
	
	'Collection Object management
	Public Function Add(Optional ByVal vstrKey As String = "") As clsPayAEO
		'Creates a new PayAEO object.
		' The optional property vstrKey can be used to set the Key of the object being added.
		' If not specified the collections default behaviour is used.
		
		On Error GoTo Add_Err
		
		Dim pobjPayAEO As clsPayAEO
		pobjPayAEO = New clsPayAEO
		
		If Len(vstrKey) = 0 Then
			mcolPayAEO.Add(pobjPayAEO)
		Else
			mcolPayAEO.Add(pobjPayAEO, vstrKey)
		End If
		
		Add = pobjPayAEO
		pobjPayAEO = Nothing
		
		Exit Function
Add_Err: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsPayAEOs.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
		End With
		
	End Function
	
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsPayAEO
		'Used to retrieve PayAEOs from the collection when the index or
		' the key is known.
		
		Get
			Item = mcolPayAEO.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		'Used to retrieve the number of PayAEOs in the collection
		Get
			Count = mcolPayAEO.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolPayAEO.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim intIndex As Integer
		
		' Counting down means each removal never shifts an index still to be visited.
		For intIndex = mcolPayAEO.Count To 1 Step -1
			mcolPayAEO.Remove(intIndex)
		Next 
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		mcolPayAEO = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
End Class
