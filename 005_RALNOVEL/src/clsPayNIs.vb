Option Strict Off
Option Explicit On
''' <summary>
''' Keyed collection of clsPayNI records. Positions are 1-based, and every member relies on the
''' collection created in the constructor.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsPayNIs_NET.clsPayNIs")> Public Class clsPayNIs
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsPayNIs"
	
	'Collections declarations
	Private mcolPayNI As Collection
	
	'The CollectionObj property points back to this object.
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolPayNI
		End Get
	End Property
	
	
	'Collection Object management
	Public Function Add(Optional ByVal vstrKey As String = "") As clsPayNI
		'Creates a new PayNI object.
		' The optional property vstrKey can be used to set the Key of the object being added.
		' If not specified the collections default behaviour is used.
		
		On Error GoTo Add_Err
		
		Dim pobjPayNI As clsPayNI
		pobjPayNI = New clsPayNI
		
		If Len(vstrKey) = 0 Then
			mcolPayNI.Add(pobjPayNI)
		Else
			mcolPayNI.Add(pobjPayNI, vstrKey)
		End If
		
		Add = pobjPayNI
		pobjPayNI = Nothing
		
		Exit Function
Add_Err: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsPayNIs.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
		End With
		
	End Function
	
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsPayNI
		'Used to retrieve PayNIs from the collection when the index or
		' the key is known.
		
		Get
			Item = mcolPayNI.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		'Used to retrieve the number of PayNIs in the collection
		Get
			Count = mcolPayNI.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolPayNI.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim intIndex As Integer
		
		' Counting down means each removal never shifts an index still to be visited.
		For intIndex = mcolPayNI.Count To 1 Step -1
			mcolPayNI.Remove(intIndex)
		Next 
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		mcolPayNI = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
End Class
