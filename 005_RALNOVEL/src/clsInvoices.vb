Imports System.Runtime.InteropServices

<ProgId("clsInvoices_NET.clsInvoices")>
Public Class clsInvoices

	Private Const mstr_MODULE_NAME As String = "clsInvoices"
	'---------------------------------------------------------------------

	Private mcolInvoice As Collection

	''' <summary>
	''' Returns the live Collection. Items added through it skip Add, and any other type breaks
	''' Item's cast.
	''' </summary>
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolInvoice
		End Get
	End Property

	''' <summary>
	''' A blank key adds unkeyed. Keys are case-insensitive, and a duplicate raises error 457 with
	''' nothing added.
	''' </summary>
	Public Function Add(Optional ByVal vstrKey As String = "") As clsInvoice
		On Error GoTo Err_Add

		Dim objInvoice As clsInvoice

		objInvoice = New clsInvoice

		If Len(vstrKey) = 0 Then
			mcolInvoice.Add(objInvoice)
		Else
			mcolInvoice.Add(objInvoice, vstrKey)
		End If

		Add = objInvoice
		'UPGRADE_NOTE: Object objInvoice may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		objInvoice = Nothing
		Exit Function
Err_Add:
		With Err
			' The comparison is case-insensitive against the application title. Other errors pass
			' on with their source unchanged.
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsInvoices.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
	End Function

	''' <summary>
	''' Takes a 1-based index or a key. An unknown one raises an error.
	''' </summary>
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsInvoice
		Get
			Item = CType(mcolInvoice.Item(vvntIndexOrKey), clsInvoice)
		End Get
	End Property

	Public ReadOnly Property Count() As Integer
		Get
			Count = mcolInvoice.Count
		End Get
	End Property

	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolInvoice.Remove(vvntIndexOrKey)
	End Sub

	Public Sub Clear()
		Dim lngCount As Integer

		' Iterates downward so each Remove leaves lower indexes unchanged.
		For lngCount = mcolInvoice.Count To 1 Step -1
			mcolInvoice.Remove(lngCount)
		Next
	End Sub

	Private Sub Class_Initialize_Renamed()
		mcolInvoice = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub

	Private Sub Class_Terminate_Renamed()
		'UPGRADE_NOTE: Object mcolInvoice may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		mcolInvoice = Nothing
	End Sub
	''' <summary>
	''' Drops the collection without clearing it: a caller may still hold it through CollectionObj.
	''' </summary>
	Protected Overrides Sub Finalize()
		Class_Terminate_Renamed()
		MyBase.Finalize()
	End Sub
End Class
