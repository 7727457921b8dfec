Option Strict Off
Option Explicit On
''' <summary>
''' Data buisness class for the LUPayFrequency table.
''' </summary>
''' <remarks></remarks>
''' <summary>
''' Keyed collection of clsLUPayFrequency records. Positions are 1-based, and every member relies on
''' the collection created in the constructor.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsLUPayFrequencys_NET.clsLUPayFrequencys")> Public Class clsLUPayFrequencys
	
	'Description of this class module's purpose:
	' Data buisness class for the LUPayFrequency table.
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsLUPayFrequencys"
	
	'Collections declarations
	Private mcolLUPayFrequency As Collection
	
	'The CollectionObj property points back to this object.
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolLUPayFrequency
		End Get
	End Property
	
	
	'Collection Object management
	Public Function Add(Optional ByVal vstrKey As String = "") As clsLUPayFrequency
		'Creates a new LUPayFrequency object.
		' The optional property vstrKey can be used to set the Key of the object being added.
		' If not specified the collections default behaviour is used.
		
		On Error GoTo Add_Err
		
		Dim pobjLUPayFrequency As clsLUPayFrequency
		pobjLUPayFrequency = New clsLUPayFrequency
		
		' Without a key the record is stored unkeyed and reachable only by position. A key that is
		' already present makes the add fail, and the handler below re-raises the error.
		If Len(vstrKey) = 0 Then
			mcolLUPayFrequency.Add(pobjLUPayFrequency)
		Else
			mcolLUPayFrequency.Add(pobjLUPayFrequency, vstrKey)
		End If
		
		Add = pobjLUPayFrequency
		'UPGRADE_NOTE: Object pobjLUPayFrequency may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		pobjLUPayFrequency = Nothing
		
		Exit Function
Add_Err: 
		With Err
			' A Source that is the application title, in any case, is replaced with this method's
			' name. Any other Source is kept, so errors raised elsewhere keep their origin.
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsLUPayFrequencys.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
		End With
		
	End Function
	
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsLUPayFrequency
		'Used to retrieve LUPayFrequencys from the collection when the index or
		' the key is known.
		
		Get
			' A string argument is looked up as a key and a number as a position. An unknown key
			' or an out-of-range position raises an error that is not handled here.
			Item = mcolLUPayFrequency.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		'Used to retrieve the number of LUPayFrequencys in the collection
		Get
			Count = mcolLUPayFrequency.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolLUPayFrequency.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim intIndex As Integer
		
		' Counting down means each removal never shifts an index still to be visited.
		For intIndex = mcolLUPayFrequency.Count To 1 Step -1
			mcolLUPayFrequency.Remove(intIndex)
		Next 
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		mcolLUPayFrequency = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub


    Private Sub Class_Terminate_Renamed()
        Clear()
        mcolLUPayFrequency = Nothing
    End Sub
End Class
