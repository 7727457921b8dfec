Option Strict Off
Option Explicit On
''' <summary>
''' Keyed collection of clsEmployeeAdditionDeduction records. Positions are 1-based, and every member relies on the
''' collection created in the constructor.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsEmployeeAdditionDeductions_NET.clsEmployeeAdditionDeductions")> Public Class clsEmployeeAdditionDeductions
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsEmployeeAdditionDeductions"
	
	'Collections declarations
	Private mcolEmployeeAdditionDeduction As Collection
	
	'The CollectionObj property points back to this object.
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolEmployeeAdditionDeduction
		End Get
	End Property
	
	
	'Collection Object management
	Public Function Add(Optional ByVal vstrKey As String = "") As clsEmployeeAdditionDeduction
		'Creates a new EmployeeAdditionDeduction object.
		' The optional property vstrKey can be used to set the Key of the object being added.
		' If not specified the collections default behaviour is used.
		
		On Error GoTo Add_Err
		
		Dim pobjEmployeeAdditionDeduction As clsEmployeeAdditionDeduction
		pobjEmployeeAdditionDeduction = New clsEmployeeAdditionDeduction
		
		If Len(vstrKey) = 0 Then
			mcolEmployeeAdditionDeduction.Add(pobjEmployeeAdditionDeduction)
		Else
			mcolEmployeeAdditionDeduction.Add(pobjEmployeeAdditionDeduction, vstrKey)
		End If
		
		Add = pobjEmployeeAdditionDeduction
		pobjEmployeeAdditionDeduction = Nothing
		
		Exit Function
Add_Err: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsEmployeeAdditionDeductions.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
		End With
		
	End Function
	
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsEmployeeAdditionDeduction
		'Used to retrieve EmployeeAdditionDeductions from the collection when the index or
		' the key is known.
		
		Get
			Item = mcolEmployeeAdditionDeduction.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		'Used to retrieve the number of EmployeeAdditionDeductions in the collection
		Get
			Count = mcolEmployeeAdditionDeduction.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolEmployeeAdditionDeduction.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim intIndex As Integer
		
		' Counting down means each removal never shifts an index still to be visited.
		For intIndex = mcolEmployeeAdditionDeduction.Count To 1 Step -1
			mcolEmployeeAdditionDeduction.Remove(intIndex)
		Next 
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		mcolEmployeeAdditionDeduction = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
End Class
