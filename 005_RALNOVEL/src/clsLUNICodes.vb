Option Strict Off
Option Explicit On
''' <summary>
''' Data busisness class for the LUNICode codes table.
''' </summary>
''' <remarks></remarks>
''' <summary>
''' Keyed collection of clsLUNICode records. Positions are 1-based, and every member relies on the
''' constructor having created the inner Collection.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsLUNICodes_NET.clsLUNICodes")> Public Class clsLUNICodes
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsLUNICodes"
	
	'Collections declarations
	Private mcolLUNICode As Collection
	
	'The CollectionObj property points back to this object.
	Public ReadOnly Property CollectionObj() As Collection
		Get
			' Returns the inner Collection itself, so changes made through it show up in Count and
			' Item, and nothing checks their type.
			CollectionObj = mcolLUNICode
		End Get
	End Property
	
	
	'Collection Object management
	Public Function Add(Optional ByVal vstrKey As String = "") As clsLUNICode
		'Creates a new LUNICode object.
		' The optional property vstrKey can be used to set the Key of the object being added.
		' If not specified the collections default behaviour is used.
		
		On Error GoTo Add_Err
		
		Dim pobjLUNICode As clsLUNICode
		pobjLUNICode = New clsLUNICode
		
		' An empty key adds the record unkeyed, so it can then be reached only by position. A
		' duplicate key makes Collection.Add raise an error, which jumps to Add_Err.
		If Len(vstrKey) = 0 Then
			mcolLUNICode.Add(pobjLUNICode)
		Else
			mcolLUNICode.Add(pobjLUNICode, vstrKey)
		End If
		
		Add = pobjLUNICode
		'UPGRADE_NOTE: Object pobjLUNICode may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		pobjLUNICode = Nothing
		
		Exit Function
Add_Err: 
		With Err
			' Only relabels errors whose Source equals the application title, compared
			' case-insensitively. The error is re-raised with its original number and description.
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsLUNICodes.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
		End With
		
	End Function
	
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsLUNICode
		'Used to retrieve LUNICodes from the collection when the index or
		' the key is known.
		
		Get
			Item = mcolLUNICode.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		'Used to retrieve the number of LUNICodes in the collection
		Get
			Count = mcolLUNICode.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolLUNICode.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim intIndex As Integer
		
		' Removing from the end keeps each remaining index valid as items shift down.
		For intIndex = mcolLUNICode.Count To 1 Step -1
			mcolLUNICode.Remove(intIndex)
		Next 
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		mcolLUNICode = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub


    Private Sub Class_Terminate_Renamed()
        Clear()
        mcolLUNICode = Nothing
    End Sub
End Class
