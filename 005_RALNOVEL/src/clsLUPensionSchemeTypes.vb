Option Strict Off
Option Explicit On
''' <summary>
''' Keyed collection of clsLUPensionSchemeType records. Positions are 1-based, and every member
''' relies on the collection created in the constructor.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsLUPensionSchemeTypes_NET.clsLUPensionSchemeTypes")> Public Class clsLUPensionSchemeTypes
	
	'Description of this class module's purpose:
	' Data buisness class for the LUPensionSchemeType table.
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsLUPensionSchemeTypes"
	
	'Collections declarations
	Private mcolLUPensionSchemeType As Collection
	
	'The CollectionObj property points back to this object.
	Public ReadOnly Property CollectionObj() As Collection
		Get
			' Hands out the inner Collection itself, so callers can change the contents without
			' going through Add or Remove.
			CollectionObj = mcolLUPensionSchemeType
		End Get
	End Property
	
	
	'Collection Object management
	Public Function Add(Optional ByVal vstrKey As String = "") As clsLUPensionSchemeType
		'Creates a new LUPensionSchemeType object.
		' The optional property vstrKey can be used to set the Key of the object being added.
		' If not specified the collections default behaviour is used.
		
		On Error GoTo Add_Err
		
		Dim pobjLUPensionSchemeType As clsLUPensionSchemeType
		pobjLUPensionSchemeType = New clsLUPensionSchemeType
		
		' An empty key adds the record without a key. A key already in use raises an error from
		' Collection.Add, which is caught at Add_Err.
		If Len(vstrKey) = 0 Then
			mcolLUPensionSchemeType.Add(pobjLUPensionSchemeType)
		Else
			mcolLUPensionSchemeType.Add(pobjLUPensionSchemeType, vstrKey)
		End If
		
		Add = pobjLUPensionSchemeType
		'UPGRADE_NOTE: Object pobjLUPensionSchemeType may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		pobjLUPensionSchemeType = Nothing
		
		Exit Function
Add_Err: 
		With Err
			' The title comparison is case-insensitive. Errors from other sources keep their
			' Source, and all errors are re-raised with their number and description.
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsLUPensionSchemeTypes.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
		End With
		
	End Function
	
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsLUPensionSchemeType
		'Used to retrieve LUPensionSchemeTypes from the collection when the index or
		' the key is known.
		
		Get
			' A string argument is used as a key and a number as a 1-based position. Neither case
			' is handled when the entry is missing.
			Item = mcolLUPensionSchemeType.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		'Used to retrieve the number of LUPensionSchemeTypes in the collection
		Get
			Count = mcolLUPensionSchemeType.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolLUPensionSchemeType.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim intIndex As Integer
		
		' Counting down avoids skipping items as later ones move down after each removal.
		For intIndex = mcolLUPensionSchemeType.Count To 1 Step -1
			mcolLUPensionSchemeType.Remove(intIndex)
		Next 
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		mcolLUPensionSchemeType = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub


    Private Sub Class_Terminate_Renamed()
        Clear()
        mcolLUPensionSchemeType = Nothing
    End Sub
End Class
