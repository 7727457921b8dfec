Option Strict Off
Option Explicit On
''' <summary>
''' Keyed collection of clsEmployeeAEO records. Positions are 1-based, and every member relies on the
''' collection created in the constructor.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsEmployeeAEOs_NET.clsEmployeeAEOs")> Public Class clsEmployeeAEOs
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsEmployeeAEOs"
	
	'Collections declarations
	Private mcolEmployeeAEO As Collection
	
	'The CollectionObj property points back to this object.
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolEmployeeAEO
		End Get
	End Property
	
	
	'Collection Object management
	Public Function Add(Optional ByVal vstrKey As String = "") As clsEmployeeAEO
		'Creates a new EmployeeAEO object.
		' The optional property vstrKey can be used to set the Key of the object being added.
		' If not specified the collections default behaviour is used.
		
		On Error GoTo Add_Err
		
		Dim pobjEmployeeAEO As clsEmployeeAEO
		pobjEmployeeAEO = New clsEmployeeAEO
		
		If Len(vstrKey) = 0 Then
			mcolEmployeeAEO.Add(pobjEmployeeAEO)
		Else
			mcolEmployeeAEO.Add(pobjEmployeeAEO, vstrKey)
		End If
		
		Add = pobjEmployeeAEO
		pobjEmployeeAEO = Nothing
		
		Exit Function
Add_Err: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsEmployeeAEOs.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
		End With
		
	End Function
	
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsEmployeeAEO
		'Used to retrieve EmployeeAEOs from the collection when the index or
		' the key is known.
		
		Get
			Item = mcolEmployeeAEO.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		'Used to retrieve the number of EmployeeAEOs in the collection
		Get
			Count = mcolEmployeeAEO.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolEmployeeAEO.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim intIndex As Integer
		
		' Counting down means each removal never shifts an index still to be visited.
		For intIndex = mcolEmployeeAEO.Count To 1 Step -1
			mcolEmployeeAEO.Remove(intIndex)
		Next 
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		mcolEmployeeAEO = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
End Class
