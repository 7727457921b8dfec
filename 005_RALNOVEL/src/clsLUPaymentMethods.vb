Option Strict Off
Option Explicit On
''' <summary>
''' Data buisness class for the LUPaymentMethod table.
''' </summary>
''' <remarks></remarks>
''' <summary>
''' Keyed collection of clsLUPaymentMethod records. Positions are 1-based, and every member relies
''' on the collection created in the constructor.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsLUPaymentMethods_NET.clsLUPaymentMethods")> Public Class clsLUPaymentMethods
	
	'Description of this class module's purpose:
	' Data buisness class for the LUPaymentMethod table.
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsLUPaymentMethods"
	
	'Collections declarations
	Private mcolLUPaymentMethod As Collection
	
	'The CollectionObj property points back to this object.
	Public ReadOnly Property CollectionObj() As Collection
		Get
			' This is the live inner Collection, not a copy. Items added through it bypass Add,
			' and Item fails on anything that is not a clsLUPaymentMethod.
			CollectionObj = mcolLUPaymentMethod
		End Get
	End Property
	
	
	'Collection Object management
	Public Function Add(Optional ByVal vstrKey As String = "") As clsLUPaymentMethod
		'Creates a new LUPaymentMethod object.
		' The optional property vstrKey can be used to set the Key of the object being added.
		' If not specified the collections default behaviour is used.
		
		On Error GoTo Add_Err
		
		Dim pobjLUPaymentMethod As clsLUPaymentMethod
		pobjLUPaymentMethod = New clsLUPaymentMethod
		
		' An empty key stores the record unkeyed. A duplicate key raises an error in
		' Collection.Add, which reaches Add_Err.
		If Len(vstrKey) = 0 Then
			mcolLUPaymentMethod.Add(pobjLUPaymentMethod)
		Else
			mcolLUPaymentMethod.Add(pobjLUPaymentMethod, vstrKey)
		End If
		
		Add = pobjLUPaymentMethod
		'UPGRADE_NOTE: Object pobjLUPaymentMethod may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		pobjLUPaymentMethod = Nothing
		
		Exit Function
Add_Err: 
		With Err
			' Relabels only errors whose Source matches the application title, compared
			' case-insensitively, then re-raises with the same number and description.
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsLUPaymentMethods.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
		End With
		
	End Function
	
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsLUPaymentMethod
		'Used to retrieve LUPaymentMethods from the collection when the index or
		' the key is known.
		
		Get
			Item = mcolLUPaymentMethod.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		'Used to retrieve the number of LUPaymentMethods in the collection
		Get
			Count = mcolLUPaymentMethod.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolLUPaymentMethod.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim intIndex As Integer
		
		' Walking from Count down to 1 keeps indexes valid while items are removed.
		For intIndex = mcolLUPaymentMethod.Count To 1 Step -1
			mcolLUPaymentMethod.Remove(intIndex)
		Next 
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		mcolLUPaymentMethod = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub


    Private Sub Class_Terminate_Renamed()
        Clear()
        mcolLUPaymentMethod = Nothing
    End Sub
End Class
