Option Strict Off
Option Explicit On
''' <summary>
''' Keyed collection of clsAEGroup records. Positions are 1-based, and every member relies on the
''' collection created in the constructor.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsAEGroups_NET.clsAEGroups")> Public Class clsAEGroups
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsAEGroups"
	
	'Collections declarations
	Private mcolAEGroup As Collection
	
	'The CollectionObj property points back to this object.
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolAEGroup
		End Get
	End Property
	
	
	'Collection Object management
	Public Function Add(Optional ByVal vstrKey As String = "") As clsAEGroup
		'Creates a new AEGroup object.
		' The optional property vstrKey can be used to set the Key of the object being added.
		' If not specified the collections default behaviour is used.
		
		On Error GoTo Add_Err
		
		Dim pobjAEGroup As clsAEGroup
		pobjAEGroup = New clsAEGroup
		
		If Len(vstrKey) = 0 Then
			mcolAEGroup.Add(pobjAEGroup)
		Else
			mcolAEGroup.Add(pobjAEGroup, vstrKey)
		End If
		
		Add = pobjAEGroup
		pobjAEGroup = Nothing
		
		Exit Function
Add_Err: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsAEGroups.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
		End With
		
	End Function
	
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsAEGroup
		'Used to retrieve AEGroups from the collection when the index or
		' the key is known.
		
		Get
			Item = mcolAEGroup.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		'Used to retrieve the number of AEGroups in the collection
		Get
			Count = mcolAEGroup.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolAEGroup.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim intIndex As Integer
		
		' Counting down means each removal never shifts an index still to be visited.
		For intIndex = mcolAEGroup.Count To 1 Step -1
			mcolAEGroup.Remove(intIndex)
		Next 
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		mcolAEGroup = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
End Class
