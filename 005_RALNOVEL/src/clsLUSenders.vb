Option Strict Off
Option Explicit On
''' <summary>
''' Keyed collection of clsLUSender records. Positions are 1-based, and every member relies on the
''' collection created in the constructor.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsLUSenders_NET.clsLUSenders")> Public Class clsLUSenders
	
	'Description of this class module's purpose:
	' Data buisness class for the LUSender table.
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsLUSenders"
	
	'Collections declarations
	Private mcolLUSender As Collection
	
	'The CollectionObj property points back to this object.
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolLUSender
		End Get
	End Property
	
	
	'Collection Object management
	Public Function Add(Optional ByVal vstrKey As String = "") As clsLUSender
		'Creates a new LUSender object.
		' The optional property vstrKey can be used to set the Key of the object being added.
		' If not specified the collections default behaviour is used.
		
		On Error GoTo Add_Err
		
		Dim pobjLUSender As clsLUSender
		pobjLUSender = New clsLUSender
		
		' An empty key stores the record unkeyed. A duplicate key makes the add fail and go to
		' Add_Err.
		If Len(vstrKey) = 0 Then
			mcolLUSender.Add(pobjLUSender)
		Else
			mcolLUSender.Add(pobjLUSender, vstrKey)
		End If
		
		Add = pobjLUSender
		'UPGRADE_NOTE: Object pobjLUSender may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		pobjLUSender = Nothing
		
		Exit Function
Add_Err: 
		With Err
			' This compares with the assembly name, not the title, and is case-sensitive, so only
			' an exact match is relabelled. The error is then re-raised unchanged.
			If .Source = My.Application.Info.AssemblyName Then
				.Source = "clsLUSenders.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
		End With
		
	End Function
	
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsLUSender
		'Used to retrieve LUSenders from the collection when the index or
		' the key is known.
		
		Get
			' Keys are looked up for strings and positions for numbers. A missing entry raises an
			' error to the caller.
			Item = mcolLUSender.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		'Used to retrieve the number of LUSenders in the collection
		Get
			Count = mcolLUSender.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolLUSender.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim intIndex As Integer
		
		' Removing from the end keeps every index still to be visited valid.
		For intIndex = mcolLUSender.Count To 1 Step -1
			mcolLUSender.Remove(intIndex)
		Next 
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		mcolLUSender = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub


    Private Sub Class_Terminate_Renamed()
        Clear()
        mcolLUSender = Nothing
    End Sub
End Class
