Option Strict Off
Option Explicit On
''' <summary>
''' Keyed collection of clsPensionExportDetail records. Positions are 1-based, and every member relies on the
''' collection created in the constructor.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsPensionExportDetails_NET.clsPensionExportDetails")> Public Class clsPensionExportDetails
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsPensionExportDetails"
	
	'Collections declarations
	Private mcolPensionExportDetail As Collection
	
	'The CollectionObj property points back to this object.
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolPensionExportDetail
		End Get
	End Property
	
	
	'Collection Object management
	Public Function Add(Optional ByVal vstrKey As String = "") As clsPensionExportDetail
		'Creates a new PensionExportDetail object.
		' The optional property vstrKey can be used to set the Key of the object being added.
		' If not specified the collections default behaviour is used.
		
		On Error GoTo Add_Err
		
		Dim pobjPensionExportDetail As clsPensionExportDetail
		pobjPensionExportDetail = New clsPensionExportDetail
		
		If Len(vstrKey) = 0 Then
			mcolPensionExportDetail.Add(pobjPensionExportDetail)
		Else
			mcolPensionExportDetail.Add(pobjPensionExportDetail, vstrKey)
		End If
		
		Add = pobjPensionExportDetail
		pobjPensionExportDetail = Nothing
		
		Exit Function
Add_Err: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsPensionExportDetails.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
		End With
		
	End Function
	
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsPensionExportDetail
		'Used to retrieve PensionExportDetails from the collection when the index or
		' the key is known.
		
		Get
			Item = mcolPensionExportDetail.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		'Used to retrieve the number of PensionExportDetails in the collection
		Get
			Count = mcolPensionExportDetail.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolPensionExportDetail.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim intIndex As Integer
		
		' Counting down means each removal never shifts an index still to be visited.
		For intIndex = mcolPensionExportDetail.Count To 1 Step -1
			mcolPensionExportDetail.Remove(intIndex)
		Next 
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		mcolPensionExportDetail = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
End Class
