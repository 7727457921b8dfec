' Wraps a Visual Basic Collection of clsInvoiceDetail objects. Add creates a new empty line,
' stores it (optionally under a string key) and returns it for the caller to fill. Item, Count,
' Remove and Clear pass straight through to the collection. The collection is built in New.
' CollectionObj hands out that same object, so changes made through it show up here too.
Imports System.Runtime.InteropServices

<ProgId("clsInvoiceDetails_NET.clsInvoiceDetails")>
Public Class clsInvoiceDetails

	Private Const mstr_MODULE_NAME As String = "clsInvoiceDetails"
	'---------------------------------------------------------------------

	Private mcolInvoiceDetails As Collection

	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolInvoiceDetails
		End Get
	End Property

	Public Function Add(Optional ByVal vstrKey As String = "") As clsInvoiceDetail
		On Error GoTo Err_Add

		Dim objInvoiceDetail As clsInvoiceDetail

		objInvoiceDetail = New clsInvoiceDetail

		' An empty key adds the item without a key. A key that is already present makes
		' Collection.Add raise, and the handler below raises that error again.
		If Len(vstrKey) = 0 Then
			mcolInvoiceDetails.Add(objInvoiceDetail)
		Else
			mcolInvoiceDetails.Add(objInvoiceDetail, vstrKey)
		End If

		Add = objInvoiceDetail
		'UPGRADE_NOTE: Object objInvoiceDetail may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		objInvoiceDetail = Nothing
		Exit Function
Err_Add:
		With Err
			' Source is compared with the application title, ignoring case. On a match it is
			' relabelled with this method's name before the error is raised again; otherwise it
			' keeps its own Source.
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsInvoiceDetails.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function

	''' <summary>
	''' A numeric argument is a 1-based position and a string is a key; either one, if missing,
	''' makes Collection.Item raise.
	''' </summary>
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsInvoiceDetail
		Get
			Item = CType(mcolInvoiceDetails.Item(vvntIndexOrKey), clsInvoiceDetail)
		End Get
	End Property

	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolInvoiceDetails.Count
		End Get
	End Property

	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolInvoiceDetails.Remove(vvntIndexOrKey)
	End Sub

	Public Sub Clear()
		Dim lngCount As Integer

		' Removes from the last position down, so each Remove targets a position that still
		' exists. Counting up would fail: with 3 items, removing 1 and then 2 leaves one item, so
		' position 3 is gone.
		For lngCount = mcolInvoiceDetails.Count To 1 Step -1
			mcolInvoiceDetails.Remove(lngCount)
		Next
	End Sub

	Private Sub Class_Initialize_Renamed()
		mcolInvoiceDetails = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub

	Private Sub Class_Terminate_Renamed()
		'UPGRADE_NOTE: Object mcolInvoiceDetails may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		mcolInvoiceDetails = Nothing
	End Sub
	Protected Overrides Sub Finalize()
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub

End Class
