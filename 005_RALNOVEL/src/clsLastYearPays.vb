' Wraps a Visual Basic Collection of clsLastYearPay objects. Add creates an empty item, stores it
' (optionally under a string key) and returns it for the caller to fill. Item, Count, Remove and
' Clear pass through to the same collection. CollectionObj exposes that collection itself, not a
' copy of it.
Imports System.Runtime.InteropServices

<ProgId("clsLastYearPays_NET.clsLastYearPays")>
Public Class clsLastYearPays

	Private Const mstr_MODULE_NAME As String = "clsLastYearPays"
	'---------------------------------------------------------------------

	Private mcolLastYearPay As Collection

	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolLastYearPay
		End Get
	End Property

	Public Function Add(Optional ByVal vstrKey As String = "") As clsLastYearPay
		On Error GoTo Err_Add

		Dim objLastYearPay As clsLastYearPay

		objLastYearPay = New clsLastYearPay

		' An empty key stores the item by position only; a repeated key makes Collection.Add
		' raise.
		If Len(vstrKey) = 0 Then
			mcolLastYearPay.Add(objLastYearPay)
		Else
			mcolLastYearPay.Add(objLastYearPay, vstrKey)
		End If

		Add = objLastYearPay
		'UPGRADE_NOTE: Object objLastYearPay may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		objLastYearPay = Nothing
		Exit Function
Err_Add:
		With Err
			' Compares Source with the assembly name exactly, with case mattering, and renames
			' only on a match.
			If .Source = My.Application.Info.AssemblyName Then
				.Source = "clsLastYearPays.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function

	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsLastYearPay
		Get
			Item = CType(mcolLastYearPay.Item(vvntIndexOrKey), clsLastYearPay)
		End Get
	End Property

	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolLastYearPay.Count
		End Get
	End Property

	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolLastYearPay.Remove(vvntIndexOrKey)
	End Sub

	Public Sub Clear()
		Dim lngCount As Integer

		' Counts down so that every Remove targets a position that still exists as the collection
		' shrinks.
		For lngCount = mcolLastYearPay.Count To 1 Step -1
			mcolLastYearPay.Remove(lngCount)
		Next
	End Sub

	Private Sub Class_Initialize_Renamed()
		mcolLastYearPay = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub

	Private Sub Class_Terminate_Renamed()
		'UPGRADE_NOTE: Object mcolLastYearPay may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		mcolLastYearPay = Nothing
	End Sub
	''' <summary>
	''' Drops the reference when the garbage collector finalizes this object, at no fixed time, and
	''' leaves the items in place.
	''' </summary>
	Protected Overrides Sub Finalize()
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub

End Class
