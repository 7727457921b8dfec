Option Strict Off
Option Explicit On
''' <summary>
''' Keyed collection of clsEmployeePensionFund records. Positions are 1-based, and every member relies on the
''' collection created in the constructor.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsEmployeePensionFunds_NET.clsEmployeePensionFunds")> Public Class clsEmployeePensionFunds
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsEmployeePensionFunds"
	
	'Collections declarations
	Private mcolEmployeePensionFund As Collection
	
	'The CollectionObj property points back to this object.
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolEmployeePensionFund
		End Get
	End Property
	
	
	'Collection Object management
	Public Function Add(Optional ByVal vstrKey As String = "") As clsEmployeePensionFund
		'Creates a new EmployeePensionFund object.
		' The optional property vstrKey can be used to set the Key of the object being added.
		' If not specified the collections default behaviour is used.
		
		On Error GoTo Add_Err
		
		Dim pobjEmployeePensionFund As clsEmployeePensionFund
		pobjEmployeePensionFund = New clsEmployeePensionFund
		
		If Len(vstrKey) = 0 Then
			mcolEmployeePensionFund.Add(pobjEmployeePensionFund)
		Else
			mcolEmployeePensionFund.Add(pobjEmployeePensionFund, vstrKey)
		End If
		
		Add = pobjEmployeePensionFund
		pobjEmployeePensionFund = Nothing
		
		Exit Function
Add_Err: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsEmployeePensionFunds.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
		End With
		
	End Function
	
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsEmployeePensionFund
		'Used to retrieve EmployeePensionFunds from the collection when the index or
		' the key is known.
		
		Get
			Item = mcolEmployeePensionFund.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		'Used to retrieve the number of EmployeePensionFunds in the collection
		Get
			Count = mcolEmployeePensionFund.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolEmployeePensionFund.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim intIndex As Integer
		
		' Counting down means each removal never shifts an index still to be visited.
		For intIndex = mcolEmployeePensionFund.Count To 1 Step -1
			mcolEmployeePensionFund.Remove(intIndex)
		Next 
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		mcolEmployeePensionFund = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
End Class
