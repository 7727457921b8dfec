Option Strict Off
Option Explicit On
''' <summary>
''' Keyed collection of clsLUAEO records. Positions are 1-based, and every member relies on the
''' collection created in the constructor.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsLUAEOs_NET.clsLUAEOs")> Public Class clsLUAEOs
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsLUAEOs"
	
	'Collections declarations
	Private mcolLUAEO As Collection
	
	'The CollectionObj property points back to this object.
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolLUAEO
		End Get
	End Property
	
	
	'Collection Object management
	Public Function Add(Optional ByVal vstrKey As String = "") As clsLUAEO
		'Creates a new LUAEO object.
		' The optional property vstrKey can be used to set the Key of the object being added.
		' If not specified the collections default behaviour is used.
		
		On Error GoTo Add_Err
		
		Dim pobjLUAEO As clsLUAEO
		pobjLUAEO = New clsLUAEO
		
		If Len(vstrKey) = 0 Then
			mcolLUAEO.Add(pobjLUAEO)
		Else
			mcolLUAEO.Add(pobjLUAEO, vstrKey)
		End If
		
		Add = pobjLUAEO
		pobjLUAEO = Nothing
		
		Exit Function
Add_Err: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsLUAEOs.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
		End With
		
	End Function
	
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsLUAEO
		'Used to retrieve LUAEOs from the collection when the index or
		' the key is known.
		
		Get
			Item = mcolLUAEO.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		'Used to retrieve the number of LUAEOs in the collection
		Get
			Count = mcolLUAEO.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolLUAEO.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim intIndex As Integer
		
		' Counting down means each removal never shifts an index still to be visited.
		For intIndex = mcolLUAEO.Count To 1 Step -1
			mcolLUAEO.Remove(intIndex)
		Next 
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		mcolLUAEO = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
End Class
