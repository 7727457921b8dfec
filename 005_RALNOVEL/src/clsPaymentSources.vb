Option Strict Off
Option Explicit On
''' <summary>
''' Keyed collection of clsPaymentSource records. Positions are 1-based, and every member relies on the
''' collection created in the constructor.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsPaymentSources_NET.clsPaymentSources")> Public Class clsPaymentSources
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsPaymentSources"
	
	'Collections declarations
	Private mcolPaymentSource As Collection
	
	'The CollectionObj property points back to this object.
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolPaymentSource
		End Get
	End Property
	
	
	'Collection Object management
	Public Function Add(Optional ByVal vstrKey As String = "") As clsPaymentSource
		'Creates a new PaymentSource object.
		' The optional property vstrKey can be used to set the Key of the object being added.
		' If not specified the collections default behaviour is used.
		
		On Error GoTo Add_Err
		
		Dim pobjPaymentSource As clsPaymentSource
		pobjPaymentSource = New clsPaymentSource
		
		If Len(vstrKey) = 0 Then
			mcolPaymentSource.Add(pobjPaymentSource)
		Else
			mcolPaymentSource.Add(pobjPaymentSource, vstrKey)
		End If
		
		Add = pobjPaymentSource
		pobjPaymentSource = Nothing
		
		Exit Function
Add_Err: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsPaymentSources.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
		End With
		
	End Function
	
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsPaymentSource
		'Used to retrieve PaymentSources from the collection when the index or
		' the key is known.
		
		Get
			Item = mcolPaymentSource.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		'Used to retrieve the number of PaymentSources in the collection
		Get
			Count = mcolPaymentSource.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolPaymentSource.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim intIndex As Integer
		
		' Counting down means each removal never shifts an index still to be visited.
		For intIndex = mcolPaymentSource.Count To 1 Step -1
			mcolPaymentSource.Remove(intIndex)
		Next 
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		mcolPaymentSource = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
End Class
