Option Strict Off
Option Explicit On
''' <summary>
''' Keyed collection of clsErrorLog records. Positions are 1-based, and every member relies on the
''' collection created in the constructor.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsErrorLogs_NET.clsErrorLogs")> Public Class clsErrorLogs
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsErrorLogs"
	
	'Collections declarations
	Private mcolErrorLog As Collection
	
	'The CollectionObj property points back to this object.
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolErrorLog
		End Get
	End Property
	
	
	'Collection Object management
	Public Function Add(Optional ByVal vstrKey As String = "") As clsErrorLog
		'Creates a new ErrorLog object.
		' The optional property vstrKey can be used to set the Key of the object being added.
		' If not specified the collections default behaviour is used.
		
		On Error GoTo Add_Err
		
		Dim pobjErrorLog As clsErrorLog
		pobjErrorLog = New clsErrorLog
		
		If Len(vstrKey) = 0 Then
			mcolErrorLog.Add(pobjErrorLog)
		Else
			mcolErrorLog.Add(pobjErrorLog, vstrKey)
		End If
		
		Add = pobjErrorLog
		pobjErrorLog = Nothing
		
		Exit Function
Add_Err: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsErrorLogs.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
		End With
		
	End Function
	
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsErrorLog
		'Used to retrieve ErrorLogs from the collection when the index or
		' the key is known.
		
		Get
			Item = mcolErrorLog.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		'Used to retrieve the number of ErrorLogs in the collection
		Get
			Count = mcolErrorLog.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolErrorLog.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim intIndex As Integer
		
		' Counting down means each removal never shifts an index still to be visited.
		For intIndex = mcolErrorLog.Count To 1 Step -1
			mcolErrorLog.Remove(intIndex)
		Next 
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		mcolErrorLog = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
End Class
