Option Strict Off
Option Explicit On
''' <summary>
''' Keyed collection of clsBillingRate records. Positions are 1-based, and every member relies on the
''' collection created in the constructor.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsBillingRates_NET.clsBillingRates")> Public Class clsBillingRates
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsBillingRates"
	
	'Collections declarations
	Private mcolBillingRate As Collection
	
	'The CollectionObj property points back to this object.
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolBillingRate
		End Get
	End Property
	
	
	'Collection Object management
	Public Function Add(Optional ByVal vstrKey As String = "") As clsBillingRate
		'Creates a new BillingRate object.
		' The optional property vstrKey can be used to set the Key of the object being added.
		' If not specified the collections default behaviour is used.
		
		On Error GoTo Add_Err
		
		Dim pobjBillingRate As clsBillingRate
		pobjBillingRate = New clsBillingRate
		
		If Len(vstrKey) = 0 Then
			mcolBillingRate.Add(pobjBillingRate)
		Else
			mcolBillingRate.Add(pobjBillingRate, vstrKey)
		End If
		
		Add = pobjBillingRate
		pobjBillingRate = Nothing
		
		Exit Function
Add_Err: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsBillingRates.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
		End With
		
	End Function
	
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsBillingRate
		'Used to retrieve BillingRates from the collection when the index or
		' the key is known.
		
		Get
			Item = mcolBillingRate.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		'Used to retrieve the number of BillingRates in the collection
		Get
			Count = mcolBillingRate.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolBillingRate.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim intIndex As Integer
		
		' Counting down means each removal never shifts an index still to be visited.
		For intIndex = mcolBillingRate.Count To 1 Step -1
			mcolBillingRate.Remove(intIndex)
		Next 
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		mcolBillingRate = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
End Class
