Option Strict Off
Option Explicit On
''' <summary>
''' Keyed collection of clsPrinter records. Positions are 1-based, and every member relies on the
''' collection created in the constructor.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsPrinters_NET.clsPrinters")> Public Class clsPrinters
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsPrinters"
	
	'Collections declarations
	Private mcolPrinter As Collection
	
	'The CollectionObj property points back to this object.
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolPrinter
		End Get
	End Property
	
	
	'Collection Object management
	Public Function Add(Optional ByVal vstrKey As String = "") As clsPrinter
		'Creates a new Printer object.
		' The optional property vstrKey can be used to set the Key of the object being added.
		' If not specified the collections default behaviour is used.
		
		On Error GoTo Add_Err
		
		Dim pobjPrinter As clsPrinter
		pobjPrinter = New clsPrinter
		
		If Len(vstrKey) = 0 Then
			mcolPrinter.Add(pobjPrinter)
		Else
			mcolPrinter.Add(pobjPrinter, vstrKey)
		End If
		
		Add = pobjPrinter
		pobjPrinter = Nothing
		
		Exit Function
Add_Err: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsPrinters.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
		End With
		
	End Function
	
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsPrinter
		'Used to retrieve Printers from the collection when the index or
		' the key is known.
		
		Get
			Item = mcolPrinter.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		'Used to retrieve the number of Printers in the collection
		Get
			Count = mcolPrinter.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolPrinter.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim intIndex As Integer
		
		' Counting down means each removal never shifts an index still to be visited.
		For intIndex = mcolPrinter.Count To 1 Step -1
			mcolPrinter.Remove(intIndex)
		Next 
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		mcolPrinter = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
End Class
