Option Strict Off
Option Explicit On
''' <summary>
''' Keyed collection of clsLUPayrollStatus records. Positions are 1-based, and every member relies
''' on the collection created in the constructor.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsLUPayrollStatuss_NET.clsLUPayrollStatuss")> Public Class clsLUPayrollStatuss
	
	'Description of this class module's purpose:
	' Data buisness class for the LUPayrollStatus table.
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsLUPayrollStatuss"
	
	'Collections declarations
	Private mcolLUPayrollStatus As Collection
	
	'The CollectionObj property points back to this object.
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolLUPayrollStatus
		End Get
	End Property
	
	
	'Collection Object management
	Public Function Add(Optional ByVal vstrKey As String = "") As clsLUPayrollStatus
		'Creates a new LUPayrollStatus object.
		' The optional property vstrKey can be used to set the Key of the object being added.
		' If not specified the collections default behaviour is used.
		
		On Error GoTo Add_Err
		
		Dim pobjLUPayrollStatus As clsLUPayrollStatus
		pobjLUPayrollStatus = New clsLUPayrollStatus
		
		' Without a key the record can be found only by position. A duplicate key makes the add
		' raise an error, which the handler below passes back to the caller.
		If Len(vstrKey) = 0 Then
			mcolLUPayrollStatus.Add(pobjLUPayrollStatus)
		Else
			mcolLUPayrollStatus.Add(pobjLUPayrollStatus, vstrKey)
		End If
		
		Add = pobjLUPayrollStatus
		'UPGRADE_NOTE: Object pobjLUPayrollStatus may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		pobjLUPayrollStatus = Nothing
		
		Exit Function
Add_Err: 
		With Err
			' Only a Source equal to the application title, in any case, becomes this method's
			' name. The error then goes back to the caller unchanged in number and text.
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsLUPayrollStatuss.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
		End With
		
	End Function
	
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsLUPayrollStatus
		'Used to retrieve LUPayrollStatuss from the collection when the index or
		' the key is known.
		
		Get
			' Strings are treated as keys and numbers as positions. A missing entry raises an
			' error to the caller.
			Item = mcolLUPayrollStatus.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		'Used to retrieve the number of LUPayrollStatuss in the collection
		Get
			Count = mcolLUPayrollStatus.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolLUPayrollStatus.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim intIndex As Integer
		
		' Reverse order keeps each index in range as the collection shrinks.
		For intIndex = mcolLUPayrollStatus.Count To 1 Step -1
			mcolLUPayrollStatus.Remove(intIndex)
		Next 
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		mcolLUPayrollStatus = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub


    Private Sub Class_Terminate_Renamed()
        Clear()
        mcolLUPayrollStatus = Nothing
    End Sub
End Class
