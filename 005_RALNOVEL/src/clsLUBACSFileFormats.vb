Option Strict Off
Option Explicit On
''' <summary>
''' Keyed collection of clsLUBACSFileFormat records. Positions are 1-based, and every member relies on the
''' collection created in the constructor.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsLUBACSFileFormats_NET.clsLUBACSFileFormats")> Public Class clsLUBACSFileFormats
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsLUBACSFileFormats"
	
	'Collections declarations
	Private mcolLUBACSFileFormat As Collection
	
	'The CollectionObj property points back to this object.
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolLUBACSFileFormat
		End Get
	End Property
	
	
	'Collection Object management
	Public Function Add(Optional ByVal vstrKey As String = "") As clsLUBACSFileFormat
		'Creates a new LUBACSFileFormat object.
		' The optional property vstrKey can be used to set the Key of the object being added.
		' If not specified the collections default behaviour is used.
		
		On Error GoTo Add_Err
		
		Dim pobjLUBACSFileFormat As clsLUBACSFileFormat
		pobjLUBACSFileFormat = New clsLUBACSFileFormat
		
		If Len(vstrKey) = 0 Then
			mcolLUBACSFileFormat.Add(pobjLUBACSFileFormat)
		Else
			mcolLUBACSFileFormat.Add(pobjLUBACSFileFormat, vstrKey)
		End If
		
		Add = pobjLUBACSFileFormat
		pobjLUBACSFileFormat = Nothing
		
		Exit Function
Add_Err: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsLUBACSFileFormats.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
		End With
		
	End Function
	
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsLUBACSFileFormat
		'Used to retrieve LUBACSFileFormats from the collection when the index or
		' the key is known.
		
		Get
			Item = mcolLUBACSFileFormat.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		'Used to retrieve the number of LUBACSFileFormats in the collection
		Get
			Count = mcolLUBACSFileFormat.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolLUBACSFileFormat.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim intIndex As Integer
		
		' Counting down means each removal never shifts an index still to be visited.
		For intIndex = mcolLUBACSFileFormat.Count To 1 Step -1
			mcolLUBACSFileFormat.Remove(intIndex)
		Next 
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		mcolLUBACSFileFormat = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
End Class
