Option Strict Off
Option Explicit On
''' <summary>
''' Keyed collection of clsPayPensionFund records. Positions are 1-based, and every member relies on the
''' collection created in the constructor.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsPayPensionFunds_NET.clsPayPensionFunds")> Public Class clsPayPensionFunds
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsPayPensionFunds"
	
	'Collections declarations
	Private mcolPayPensionFund As Collection
	
	'The CollectionObj property points back to this object.
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolPayPensionFund
		End Get
	End Property
	
	
	'Collection Object management
	Public Function Add(Optional ByVal vstrKey As String = "") As clsPayPensionFund
		'Creates a new PayPensionFund object.
		' The optional property vstrKey can be used to set the Key of the object being added.
		' If not specified the collections default behaviour is used.
		
		On Error GoTo Add_Err
		
		Dim pobjPayPensionFund As clsPayPensionFund
		pobjPayPensionFund = New clsPayPensionFund
		
		If Len(vstrKey) = 0 Then
			mcolPayPensionFund.Add(pobjPayPensionFund)
		Else
			mcolPayPensionFund.Add(pobjPayPensionFund, vstrKey)
		End If
		
		Add = pobjPayPensionFund
		pobjPayPensionFund = Nothing
		
		Exit Function
Add_Err: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsPayPensionFunds.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
		End With
		
	End Function
	
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsPayPensionFund
		'Used to retrieve PayPensionFunds from the collection when the index or
		' the key is known.
		
		Get
			Item = mcolPayPensionFund.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		'Used to retrieve the number of PayPensionFunds in the collection
		Get
			Count = mcolPayPensionFund.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolPayPensionFund.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim intIndex As Integer
		
		' Counting down means each removal never shifts an index still to be visited.
		For intIndex = mcolPayPensionFund.Count To 1 Step -1
			mcolPayPensionFund.Remove(intIndex)
		Next 
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		mcolPayPensionFund = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
End Class
