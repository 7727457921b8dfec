Option Strict Off
Option Explicit On
''' <summary>
''' Keyed collection of clsEmployee records. Positions are 1-based, and every member relies on the
''' collection created in the constructor.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsEmployees_NET.clsEmployees")> Public Class clsEmployees
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsEmployees"
	
	'Collections declarations
	Private mcolEmployee As Collection
	
	'The CollectionObj property points back to this object.
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolEmployee
		End Get
	End Property
	
	
	'Collection Object management
	Public Function Add(Optional ByVal vstrKey As String = "") As clsEmployee
		'Creates a new Employee object.
		' The optional property vstrKey can be used to set the Key of the object being added.
		' If not specified the collections default behaviour is used.
		
		On Error GoTo Add_Err
		
		Dim pobjEmployee As clsEmployee
		pobjEmployee = New clsEmployee
		
		If Len(vstrKey) = 0 Then
			mcolEmployee.Add(pobjEmployee)
		Else
			mcolEmployee.Add(pobjEmployee, vstrKey)
		End If
		
		Add = pobjEmployee
		pobjEmployee = Nothing
		
		Exit Function
Add_Err: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsEmployees.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
		End With
		
	End Function
	
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsEmployee
		'Used to retrieve Employees from the collection when the index or
		' the key is known.
		
		Get
			Item = mcolEmployee.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		'Used to retrieve the number of Employees in the collection
		Get
			Count = mcolEmployee.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolEmployee.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim intIndex As Integer
		
		' Counting down means each removal never shifts an index still to be visited.
		For intIndex = mcolEmployee.Count To 1 Step -1
			mcolEmployee.Remove(intIndex)
		Next 
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		mcolEmployee = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
End Class
