Option Strict Off
Option Explicit On
''' <summary>
''' Keyed collection of clsDivision records. Positions are 1-based, and every member relies on the
''' collection created in the constructor.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsDivisions_NET.clsDivisions")> Public Class clsDivisions
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsDivisions"
	
	'Collections declarations
	Private mcolDivision As Collection
	
	'The CollectionObj property points back to this object.
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolDivision
		End Get
	End Property
	
	
	'Collection Object management
	Public Function Add(Optional ByVal vstrKey As String = "") As clsDivision
		'Creates a new Division object.
		' The optional property vstrKey can be used to set the Key of the object being added.
		' If not specified the collections default behaviour is used.
		
		On Error GoTo Add_Err
		
		Dim pobjDivision As clsDivision
		pobjDivision = New clsDivision
		
		If Len(vstrKey) = 0 Then
			mcolDivision.Add(pobjDivision)
		Else
			mcolDivision.Add(pobjDivision, vstrKey)
		End If
		
		Add = pobjDivision
		pobjDivision = Nothing
		
		Exit Function
Add_Err: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsDivisions.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
		End With
		
	End Function
	
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsDivision
		'Used to retrieve Divisions from the collection when the index or
		' the key is known.
		
		Get
			Item = mcolDivision.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		'Used to retrieve the number of Divisions in the collection
		Get
			Count = mcolDivision.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolDivision.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim intIndex As Integer
		
		' Counting down means each removal never shifts an index still to be visited.
		For intIndex = mcolDivision.Count To 1 Step -1
			mcolDivision.Remove(intIndex)
		Next 
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		mcolDivision = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
End Class
