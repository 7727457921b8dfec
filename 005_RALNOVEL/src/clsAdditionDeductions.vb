Option Strict Off
Option Explicit On
''' <summary>
''' Keyed collection of clsAdditionDeduction records. Positions are 1-based, and every member relies on the
''' collection created in the constructor.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsAdditionDeductions_NET.clsAdditionDeductions")> Public Class clsAdditionDeductions
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsAdditionDeductions"
	
	'Collections declarations
	Private mcolAdditionDeduction As Collection
	
	'The CollectionObj property points back to this object.
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolAdditionDeduction
		End Get
	End Property
	
	
	'Collection Object management
	Public Function Add(Optional ByVal vstrKey As String = "") As clsAdditionDeduction
		'Creates a new AdditionDeduction object.
		' The optional property vstrKey can be used to set the Key of the object being added.
		' If not specified the collections default behaviour is used.
		
		On Error GoTo Add_Err
		
		Dim pobjAdditionDeduction As clsAdditionDeduction
		pobjAdditionDeduction = New clsAdditionDeduction
		
		If Len(vstrKey) = 0 Then
			mcolAdditionDeduction.Add(pobjAdditionDeduction)
		Else
			mcolAdditionDeduction.Add(pobjAdditionDeduction, vstrKey)
		End If
		
		Add = pobjAdditionDeduction
		pobjAdditionDeduction = Nothing
		
		Exit Function
Add_Err: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsAdditionDeductions.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
		End With
		
	End Function
	
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsAdditionDeduction
		'Used to retrieve AdditionDeductions from the collection when the index or
		' the key is known.
		
		Get
			Item = mcolAdditionDeduction.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		'Used to retrieve the number of AdditionDeductions in the collection
		Get
			Count = mcolAdditionDeduction.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolAdditionDeduction.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim intIndex As Integer
		
		' Counting down means each removal never shifts an index still to be visited.
		For intIndex = mcolAdditionDeduction.Count To 1 Step -1
			mcolAdditionDeduction.Remove(intIndex)
		Next 
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		mcolAdditionDeduction = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
End Class
