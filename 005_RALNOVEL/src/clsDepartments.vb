Option Strict Off
Option Explicit On
''' <summary>
''' Keyed collection of clsDepartment records. Positions are 1-based, and every member relies on the
''' collection created in the constructor.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsDepartments_NET.clsDepartments")> Public Class clsDepartments
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsDepartments"
	
	'Collections declarations
	Private mcolDepartment As Collection
	
	'The CollectionObj property points back to this object.
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolDepartment
		End Get
	End Property
	
	
	'Collection Object management
	Public Function Add(Optional ByVal vstrKey As String = "") As clsDepartment
		'Creates a new Department object.
		' The optional property vstrKey can be used to set the Key of the object being added.
		' If not specified the collections default behaviour is used.
		
		On Error GoTo Add_Err
		
		Dim pobjDepartment As clsDepartment
		pobjDepartment = New clsDepartment
		
		If Len(vstrKey) = 0 Then
			mcolDepartment.Add(pobjDepartment)
		Else
			mcolDepartment.Add(pobjDepartment, vstrKey)
		End If
		
		Add = pobjDepartment
		pobjDepartment = Nothing
		
		Exit Function
Add_Err: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsDepartments.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
		End With
		
	End Function
	
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsDepartment
		'Used to retrieve Departments from the collection when the index or
		' the key is known.
		
		Get
			Item = mcolDepartment.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		'Used to retrieve the number of Departments in the collection
		Get
			Count = mcolDepartment.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolDepartment.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim intIndex As Integer
		
		' Counting down means each removal never shifts an index still to be visited.
		For intIndex = mcolDepartment.Count To 1 Step -1
			mcolDepartment.Remove(intIndex)
		Next 
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		mcolDepartment = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
End Class
