Option Strict Off
Option Explicit On
''' <summary>
''' Keyed collection of clsPensionFund records. Positions are 1-based, and every member relies on the
''' collection created in the constructor.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsPensionFunds_NET.clsPensionFunds")> Public Class clsPensionFunds
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsPensionFunds"
	
	'Collections declarations
	Private mcolPensionFund As Collection
	
	'The CollectionObj property points back to this object.
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolPensionFund
		End Get
	End Property
	
	
	'Collection Object management
	Public Function Add(Optional ByVal vstrKey As String = "") As clsPensionFund
		'Creates a new PensionFund object.
		' The optional property vstrKey can be used to set the Key of the object being added.
		' If not specified the collections default behaviour is used.
		
		On Error GoTo Add_Err
		
		Dim pobjPensionFund As clsPensionFund
		pobjPensionFund = New clsPensionFund
		
		If Len(vstrKey) = 0 Then
			mcolPensionFund.Add(pobjPensionFund)
		Else
			mcolPensionFund.Add(pobjPensionFund, vstrKey)
		End If
		
		Add = pobjPensionFund
		pobjPensionFund = Nothing
		
		Exit Function
Add_Err: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsPensionFunds.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
		End With
		
	End Function
	
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsPensionFund
		'Used to retrieve PensionFunds from the collection when the index or
		' the key is known.
		
		Get
			Item = mcolPensionFund.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		'Used to retrieve the number of PensionFunds in the collection
		Get
			Count = mcolPensionFund.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolPensionFund.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim intIndex As Integer
		
		' Counting down means each removal never shifts an index still to be visited.
		For intIndex = mcolPensionFund.Count To 1 Step -1
			mcolPensionFund.Remove(intIndex)
		Next 
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		mcolPensionFund = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
End Class
