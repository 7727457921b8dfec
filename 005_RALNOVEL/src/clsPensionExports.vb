Option Strict Off
Option Explicit On
''' <summary>
''' Keyed collection of clsPensionExport records. Positions are 1-based, and every member relies on the
''' collection created in the constructor.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsPensionExports_NET.clsPensionExports")> Public Class clsPensionExports
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsPensionExports"
	
	'Collections declarations
	Private mcolPensionExport As Collection
	
	'The CollectionObj property points back to this object.
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolPensionExport
		End Get
	End Property
	
	
	'Collection Object management
	Public Function Add(Optional ByVal vstrKey As String = "") As clsPensionExport
		'Creates a new PensionExport object.
		' The optional property vstrKey can be used to set the Key of the object being added.
		' If not specified the collections default behaviour is used.
		
		On Error GoTo Add_Err
		
		Dim pobjPensionExport As clsPensionExport
		pobjPensionExport = New clsPensionExport
		
		If Len(vstrKey) = 0 Then
			mcolPensionExport.Add(pobjPensionExport)
		Else
			mcolPensionExport.Add(pobjPensionExport, vstrKey)
		End If
		
		Add = pobjPensionExport
		pobjPensionExport = Nothing
		
		Exit Function
Add_Err: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsPensionExports.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
		End With
		
	End Function
	
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsPensionExport
		'Used to retrieve PensionExports from the collection when the index or
		' the key is known.
		
		Get
			Item = mcolPensionExport.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		'Used to retrieve the number of PensionExports in the collection
		Get
			Count = mcolPensionExport.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolPensionExport.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim intIndex As Integer
		
		' Counting down means each removal never shifts an index still to be visited.
		For intIndex = mcolPensionExport.Count To 1 Step -1
			mcolPensionExport.Remove(intIndex)
		Next 
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		mcolPensionExport = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
End Class
