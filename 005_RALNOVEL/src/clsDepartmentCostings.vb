Option Strict Off
Option Explicit On
''' <summary>
''' Keyed collection of clsDepartmentCosting records. Positions are 1-based, and every member relies on the
''' collection created in the constructor.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsDepartmentCostings_NET.clsDepartmentCostings")> Public Class clsDepartmentCostings
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsDepartmentCostings"
	
	'Collections declarations
	Private mcolDepartmentCosting As Collection
	
	'The CollectionObj property points back to this object.
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolDepartmentCosting
		End Get
	End Property
	
	
	'Collection Object management
	Public Function Add(Optional ByVal vstrKey As String = "") As clsDepartmentCosting
		'Creates a new DepartmentCosting object.
		' The optional property vstrKey can be used to set the Key of the object being added.
		' If not specified the collections default behaviour is used.
		
		On Error GoTo Add_Err
		
		Dim pobjDepartmentCosting As clsDepartmentCosting
		pobjDepartmentCosting = New clsDepartmentCosting
		
		If Len(vstrKey) = 0 Then
			mcolDepartmentCosting.Add(pobjDepartmentCosting)
		Else
			mcolDepartmentCosting.Add(pobjDepartmentCosting, vstrKey)
		End If
		
		Add = pobjDepartmentCosting
		pobjDepartmentCosting = Nothing
		
		Exit Function
Add_Err: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsDepartmentCostings.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
		End With
		
	End Function
	
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsDepartmentCosting
		'Used to retrieve DepartmentCostings from the collection when the index or
		' the key is known.
		
		Get
			Item = mcolDepartmentCosting.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		'Used to retrieve the number of DepartmentCostings in the collection
		Get
			Count = mcolDepartmentCosting.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolDepartmentCosting.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim intIndex As Integer
		
		' Counting down means each removal never shifts an index still to be visited.
		For intIndex = mcolDepartmentCosting.Count To 1 Step -1
			mcolDepartmentCosting.Remove(intIndex)
		Next 
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		mcolDepartmentCosting = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
End Class
