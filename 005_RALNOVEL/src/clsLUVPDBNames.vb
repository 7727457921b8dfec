Option Strict Off
Option Explicit On
''' <summary>
''' Keyed collection of clsLUVPDBName records. Positions are 1-based, and every member relies on the
''' collection created in the constructor.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsLUVPDBNames_NET.clsLUVPDBNames")> Public Class clsLUVPDBNames
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsLUVPDBNames"
	
	'Collections declarations
	Private mcolLUVPDBName As Collection
	
	'The CollectionObj property points back to this object.
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolLUVPDBName
		End Get
	End Property
	
	
	'Collection Object management
	Public Function Add(Optional ByVal vstrKey As String = "") As clsLUVPDBName
		'Creates a new LUVPDBName object.
		' The optional property vstrKey can be used to set the Key of the object being added.
		' If not specified the collections default behaviour is used.
		
		On Error GoTo Add_Err
		
		Dim pobjLUVPDBName As clsLUVPDBName
		pobjLUVPDBName = New clsLUVPDBName
		
		If Len(vstrKey) = 0 Then
			mcolLUVPDBName.Add(pobjLUVPDBName)
		Else
			mcolLUVPDBName.Add(pobjLUVPDBName, vstrKey)
		End If
		
		Add = pobjLUVPDBName
		pobjLUVPDBName = Nothing
		
		Exit Function
Add_Err: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsLUVPDBNames.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
		End With
		
	End Function
	
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsLUVPDBName
		'Used to retrieve LUVPDBNames from the collection when the index or
		' the key is known.
		
		Get
			Item = mcolLUVPDBName.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		'Used to retrieve the number of LUVPDBNames in the collection
		Get
			Count = mcolLUVPDBName.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolLUVPDBName.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim intIndex As Integer
		
		' Counting down means each removal never shifts an index still to be visited.
		For intIndex = mcolLUVPDBName.Count To 1 Step -1
			mcolLUVPDBName.Remove(intIndex)
		Next 
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		mcolLUVPDBName = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
End Class
