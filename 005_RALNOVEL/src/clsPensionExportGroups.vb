Option Strict Off
Option Explicit On
''' <summary>
''' Keyed collection of clsPensionExportGroup records. Positions are 1-based, and every member relies on the
''' collection created in the constructor.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsPensionExportGroups_NET.clsPensionExportGroups")> Public Class clsPensionExportGroups
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsPensionExportGroups"
	
	'Collections declarations
	Private mcolPensionExportGroup As Collection
	
	'The CollectionObj property points back to this object.
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolPensionExportGroup
		End Get
	End Property
	
	
	'Collection Object management
	Public Function Add(Optional ByVal vstrKey As String = "") As clsPensionExportGroup
		'Creates a new PensionExportGroup object.
		' The optional property vstrKey can be used to set the Key of the object being added.
		' If not specified the collections default behaviour is used.
		
		On Error GoTo Add_Err
		
		Dim pobjPensionExportGroup As clsPensionExportGroup
		pobjPensionExportGroup = New clsPensionExportGroup
		
		If Len(vstrKey) = 0 Then
			mcolPensionExportGroup.Add(pobjPensionExportGroup)
		Else
			mcolPensionExportGroup.Add(pobjPensionExportGroup, vstrKey)
		End If
		
		Add = pobjPensionExportGroup
		pobjPensionExportGroup = Nothing
		
		Exit Function
Add_Err: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsPensionExportGroups.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
		End With
		
	End Function
	
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsPensionExportGroup
		'Used to retrieve PensionExportGroups from the collection when the index or
		' the key is known.
		
		Get
			Item = mcolPensionExportGroup.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		'Used to retrieve the number of PensionExportGroups in the collection
		Get
			Count = mcolPensionExportGroup.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolPensionExportGroup.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim intIndex As Integer
		
		' Counting down means each removal never shifts an index still to be visited.
		For intIndex = mcolPensionExportGroup.Count To 1 Step -1
			mcolPensionExportGroup.Remove(intIndex)
		Next 
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		mcolPensionExportGroup = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
End Class
