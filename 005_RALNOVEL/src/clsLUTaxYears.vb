Option Strict Off
Option Explicit On
''' <summary>
''' Data buisness class for the LUTaxYear table.
''' </summary>
''' <remarks></remarks>
''' <summary>
''' Keyed collection of clsLUTaxYear records. Positions are 1-based, and every member relies on the
''' collection created in the constructor.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsLUTaxYears_NET.clsLUTaxYears")> Public Class clsLUTaxYears
	
	'Description of this class module's purpose:
	' Data buisness class for the LUTaxYear table.
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsLUTaxYears"
	
	'Collections declarations
	Private mcolLUTaxYear As Collection
	
	'The CollectionObj property points back to this object.
	Public ReadOnly Property CollectionObj() As Collection
		Get
			' Returns the live inner Collection, so changes through it affect Count and Item here.
			CollectionObj = mcolLUTaxYear
		End Get
	End Property
	
	
	'Collection Object management
	Public Function Add(Optional ByVal vstrKey As String = "") As clsLUTaxYear
		'Creates a new LUTaxYear object.
		' The optional property vstrKey can be used to set the Key of the object being added.
		' If not specified the collections default behaviour is used.
		
		On Error GoTo Add_Err
		
		Dim pobjLUTaxYear As clsLUTaxYear
		pobjLUTaxYear = New clsLUTaxYear
		
		' Unkeyed records can be reached only by position. A duplicate key raises an error from
		' Collection.Add, which Add_Err re-raises.
		If Len(vstrKey) = 0 Then
			mcolLUTaxYear.Add(pobjLUTaxYear)
		Else
			mcolLUTaxYear.Add(pobjLUTaxYear, vstrKey)
		End If
		
		Add = pobjLUTaxYear
		'UPGRADE_NOTE: Object pobjLUTaxYear may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		pobjLUTaxYear = Nothing
		
		Exit Function
Add_Err: 
		With Err
			' Relabels only errors whose Source equals the application title, compared
			' case-insensitively. Other sources keep their own name.
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsLUTaxYears.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
		End With
		
	End Function
	
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsLUTaxYear
		'Used to retrieve LUTaxYears from the collection when the index or
		' the key is known.
		
		Get
			' String arguments are keys and numbers are positions. An unknown key or an
			' out-of-range position raises an error here.
			Item = mcolLUTaxYear.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		'Used to retrieve the number of LUTaxYears in the collection
		Get
			Count = mcolLUTaxYear.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolLUTaxYear.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim intIndex As Integer
		
		' Descending order keeps each index in range while the collection shrinks.
		For intIndex = mcolLUTaxYear.Count To 1 Step -1
			mcolLUTaxYear.Remove(intIndex)
		Next 
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		mcolLUTaxYear = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub


    Private Sub Class_Terminate_Renamed()
        Clear()
        mcolLUTaxYear = Nothing
    End Sub
End Class
