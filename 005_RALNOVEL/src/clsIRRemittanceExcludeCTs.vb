Imports System.Runtime.InteropServices

''' <summary>
''' COM clients create the class through this ProgId, which must stay stable.
''' </summary>
<ProgId("clsTempHolMaint_NET.clsIRRemittanceExcludeCTs")>
Public Class clsIRRemittanceExcludeCTs

	Private Const mstr_MODULE_NAME As String = "clsIRRemittanceExcludeCTs"
	'---------------------------------------------------------------------

	Private mcolIRRemittanceExcludeCT As Collection

	''' <summary>
	''' Returns the live Collection, not a copy. Items added through it skip Add, and a non-row item
	''' makes Item's CType throw.
	''' </summary>
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolIRRemittanceExcludeCT
		End Get
	End Property

	''' <summary>
	''' With no key the row can only be reached by index. Keys are case-insensitive, and a repeated
	''' key raises error 457 and adds nothing.
	''' </summary>
	Public Function Add(Optional ByVal vstrKey As String = "") As clsIRRemittanceExcludeCT
		On Error GoTo Err_Add

		Dim objIRRemittanceExcludeCT As clsIRRemittanceExcludeCT

		objIRRemittanceExcludeCT = New clsIRRemittanceExcludeCT

		If Len(vstrKey) = 0 Then
			mcolIRRemittanceExcludeCT.Add(objIRRemittanceExcludeCT)
		Else
			mcolIRRemittanceExcludeCT.Add(objIRRemittanceExcludeCT, vstrKey)
		End If

		Add = objIRRemittanceExcludeCT
		'UPGRADE_NOTE: Object objIRRemittanceExcludeCT may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		objIRRemittanceExcludeCT = Nothing
		Exit Function
Err_Add:
		With Err
			' This compares case-sensitively with the assembly name, not the title. The source is
			' replaced only on a match.
			If .Source = My.Application.Info.AssemblyName Then
				.Source = "clsIRRemittanceExcludeCTs.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function

	''' <summary>
	''' Takes a 1-based index or a string key. A missing one raises an error.
	''' </summary>
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsIRRemittanceExcludeCT
		Get
			Item = CType(mcolIRRemittanceExcludeCT.Item(vvntIndexOrKey), clsIRRemittanceExcludeCT)
		End Get
	End Property

	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolIRRemittanceExcludeCT.Count
		End Get
	End Property

	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolIRRemittanceExcludeCT.Remove(vvntIndexOrKey)
	End Sub

	Public Sub Clear()
		Dim lngCount As Integer

		' Counting down keeps the indexes of items not yet removed valid. With 2 items it removes
		' 2, then 1.
		For lngCount = mcolIRRemittanceExcludeCT.Count To 1 Step -1
			mcolIRRemittanceExcludeCT.Remove(lngCount)
		Next
	End Sub

	Private Sub Class_Initialize_Renamed()
		mcolIRRemittanceExcludeCT = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub

	Private Sub Class_Terminate_Renamed()
		'UPGRADE_NOTE: Object mcolIRRemittanceExcludeCT may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		mcolIRRemittanceExcludeCT = Nothing
	End Sub
	''' <summary>
	''' The finalizer drops the collection when the GC runs it, at no fixed time, without clearing it:
	''' a caller may still hold it through CollectionObj.
	''' </summary>
	Protected Overrides Sub Finalize()
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub

End Class
