Option Strict Off
Option Explicit On
''' <summary>
''' Keyed collection of clsPayAdditionDeduction records. Positions are 1-based, and every member relies on the
''' collection created in the constructor.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsPayAdditionDeductions_NET.clsPayAdditionDeductions")> Public Class clsPayAdditionDeductions
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsPayAdditionDeductions"
	
	'Collections declarations
	Private mcolPayAdditionDeduction As Collection
	
	'The CollectionObj property points back to this object.
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolPayAdditionDeduction
		End Get
	End Property
	
	
	'Collection Object management
	Public Function Add(Optional ByVal vstrKey As String = "") As clsPayAdditionDeduction
		'Creates a new PayAdditionDeduction object.
		' The optional property vstrKey can be used to set the Key of the object being added.
		' If not specified the collections default behaviour is used.
		
		On Error GoTo Add_Err
		
		Dim pobjPayAdditionDeduction As clsPayAdditionDeduction
		pobjPayAdditionDeduction = New clsPayAdditionDeduction
		
		If Len(vstrKey) = 0 Then
			mcolPayAdditionDeduction.Add(pobjPayAdditionDeduction)
		Else
			mcolPayAdditionDeduction.Add(pobjPayAdditionDeduction, vstrKey)
		End If
		
		Add = pobjPayAdditionDeduction
		pobjPayAdditionDeduction = Nothing
		
		Exit Function
Add_Err: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsPayAdditionDeductions.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
		End With
		
	End Function
	
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsPayAdditionDeduction
		'Used to retrieve PayAdditionDeductions from the collection when the index or
		' the key is known.
		
		Get
			Item = mcolPayAdditionDeduction.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		'Used to retrieve the number of PayAdditionDeductions in the collection
		Get
			Count = mcolPayAdditionDeduction.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolPayAdditionDeduction.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim intIndex As Integer
		
		' Counting down means each removal never shifts an index still to be visited.
		For intIndex = mcolPayAdditionDeduction.Count To 1 Step -1
			mcolPayAdditionDeduction.Remove(intIndex)
		Next 
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		mcolPayAdditionDeduction = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
End Class
