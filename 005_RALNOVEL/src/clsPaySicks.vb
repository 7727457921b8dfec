Option Strict Off
Option Explicit On
''' <summary>
''' Keyed collection of clsPaySick records. Positions are 1-based, and every member relies on the
''' collection created in the constructor.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsPaySicks_NET.clsPaySicks")> Public Class clsPaySicks
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsPaySicks"
	
	'Collections declarations
	Private mcolPaySick As Collection
	
	'The CollectionObj property points back to this object.
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolPaySick
		End Get
	End Property
	
	
	'Collection Object management
	Public Function Add(Optional ByVal vstrKey As String = "") As clsPaySick
		'Creates a new PaySick object.
		' The optional property vstrKey can be used to set the Key of the object being added.
		' If not specified the collections default behaviour is used.
		
		On Error GoTo Add_Err
		
		Dim pobjPaySick As clsPaySick
		pobjPaySick = New clsPaySick
		
		If Len(vstrKey) = 0 Then
			mcolPaySick.Add(pobjPaySick)
		Else
			mcolPaySick.Add(pobjPaySick, vstrKey)
		End If
		
		Add = pobjPaySick
		pobjPaySick = Nothing
		
		Exit Function
Add_Err: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsPaySicks.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
		End With
		
	End Function
	
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsPaySick
		'Used to retrieve PaySicks from the collection when the index or
		' the key is known.
		
		Get
			Item = mcolPaySick.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		'Used to retrieve the number of PaySicks in the collection
		Get
			Count = mcolPaySick.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolPaySick.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim intIndex As Integer
		
		' Counting down means each removal never shifts an index still to be visited.
		For intIndex = mcolPaySick.Count To 1 Step -1
			mcolPaySick.Remove(intIndex)
		Next 
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		mcolPaySick = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
End Class
