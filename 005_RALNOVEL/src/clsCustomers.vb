Option Strict Off
Option Explicit On
''' <summary>
''' Keyed collection of clsCustomer records. Positions are 1-based, and every member relies on the
''' collection created in the constructor.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsCustomers_NET.clsCustomers")> Public Class clsCustomers
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsCustomers"
	
	'Collections declarations
	Private mcolCustomer As Collection
	
	'The CollectionObj property points back to this object.
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolCustomer
		End Get
	End Property
	
	
	'Collection Object management
	Public Function Add(Optional ByVal vstrKey As String = "") As clsCustomer
		'Creates a new Customer object.
		' The optional property vstrKey can be used to set the Key of the object being added.
		' If not specified the collections default behaviour is used.
		
		On Error GoTo Add_Err
		
		Dim pobjCustomer As clsCustomer
		pobjCustomer = New clsCustomer
		
		If Len(vstrKey) = 0 Then
			mcolCustomer.Add(pobjCustomer)
		Else
			mcolCustomer.Add(pobjCustomer, vstrKey)
		End If
		
		Add = pobjCustomer
		pobjCustomer = Nothing
		
		Exit Function
Add_Err: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsCustomers.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
		End With
		
	End Function
	
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsCustomer
		'Used to retrieve Customers from the collection when the index or
		' the key is known.
		
		Get
			Item = mcolCustomer.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		'Used to retrieve the number of Customers in the collection
		Get
			Count = mcolCustomer.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolCustomer.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim intIndex As Integer
		
		' Counting down means each removal never shifts an index still to be visited.
		For intIndex = mcolCustomer.Count To 1 Step -1
			mcolCustomer.Remove(intIndex)
		Next 
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		mcolCustomer = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
End Class
