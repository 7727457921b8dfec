Option Strict Off
Option Explicit On
''' <summary>
''' Keyed collection of clsEmployee records. Positions are 1-based, and every member relies on the
''' collection created in the constructor.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsEmployeesForCompanys_NET.clsEmployeesForCompanys")> Public Class clsEmployeesForCompanys
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsEmployeesForCompanys"
	
	'Collections declarations
	Private mcolEmployeesForCompany As Collection
	
	'The CollectionObj property points back to this object.
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolEmployeesForCompany
		End Get
	End Property
	
	
	'Collection Object management
	Public Function Add(Optional ByVal vstrKey As String = "") As clsEmployee
		'Creates a new Employee object.
		' The optional property vstrKey can be used to set the Key of the object being added.
		' If not specified the collections default behaviour is used.
		
		On Error GoTo Add_Err
		
		Dim pobjEmployeesForCompany As clsEmployee
		pobjEmployeesForCompany = New clsEmployee
		
		If Len(vstrKey) = 0 Then
			mcolEmployeesForCompany.Add(pobjEmployeesForCompany)
		Else
			mcolEmployeesForCompany.Add(pobjEmployeesForCompany, vstrKey)
		End If
		
		Add = pobjEmployeesForCompany
		pobjEmployeesForCompany = Nothing
		
		Exit Function
Add_Err: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsEmployeesForCompanys.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
		End With
		
	End Function
	
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsEmployee
		'Used to retrieve Employees from the collection when the index or
		' the key is known.
		
		Get
			Item = mcolEmployeesForCompany.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		'Used to retrieve the number of Employees in the collection
		Get
			Count = mcolEmployeesForCompany.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolEmployeesForCompany.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim intIndex As Integer
		
		' Counting down means each removal never shifts an index still to be visited.
		For intIndex = mcolEmployeesForCompany.Count To 1 Step -1
			mcolEmployeesForCompany.Remove(intIndex)
		Next 
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		mcolEmployeesForCompany = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
End Class
