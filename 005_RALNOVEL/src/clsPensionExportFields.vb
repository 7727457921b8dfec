Option Strict Off
Option Explicit On
''' <summary>
''' Keyed collection of clsPensionExportField records. Positions are 1-based, and every member relies on the
''' collection created in the constructor.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsPensionExportFields_NET.clsPensionExportFields")> Public Class clsPensionExportFields
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsPensionExportFields"
	
	'Collections declarations
	Private mcolPensionExportField As Collection
	
	'The CollectionObj property points back to this object.
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolPensionExportField
		End Get
	End Property
	
	
	'Collection Object management
	Public Function Add(Optional ByVal vstrKey As String = "") As clsPensionExportField
		'Creates a new PensionExportField object.
		' The optional property vstrKey can be used to set the Key of the object being added.
		' If not specified the collections default behaviour is used.
		
		On Error GoTo Add_Err
		
		Dim pobjPensionExportField As clsPensionExportField
		pobjPensionExportField = New clsPensionExportField
		
		If Len(vstrKey) = 0 Then
			mcolPensionExportField.Add(pobjPensionExportField)
		Else
			mcolPensionExportField.Add(pobjPensionExportField, vstrKey)
		End If
		
		Add = pobjPensionExportField
		pobjPensionExportField = Nothing
		
		Exit Function
Add_Err: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsPensionExportFields.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
		End With
		
	End Function
	
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsPensionExportField
		'Used to retrieve PensionExportFields from the collection when the index or
		' the key is known.
		
		Get
			Item = mcolPensionExportField.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		'Used to retrieve the number of PensionExportFields in the collection
		Get
			Count = mcolPensionExportField.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolPensionExportField.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim intIndex As Integer
		
		' Counting down means each removal never shifts an index still to be visited.
		For intIndex = mcolPensionExportField.Count To 1 Step -1
			mcolPensionExportField.Remove(intIndex)
		Next 
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		mcolPensionExportField = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
End Class
