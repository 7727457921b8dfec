Option Strict Off
Option Explicit On
''' <summary>
''' Keyed collection of clsTaxDistrict records. Positions are 1-based, and every member relies on the
''' collection created in the constructor.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsTaxDistricts_NET.clsTaxDistricts")> Public Class clsTaxDistricts
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsTaxDistricts"
	
	'Collections declarations
	Private mcolTaxDistrict As Collection
	
	'The CollectionObj property points back to this object.
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolTaxDistrict
		End Get
	End Property
	
	
	'Collection Object management
	Public Function Add(Optional ByVal vstrKey As String = "") As clsTaxDistrict
		'Creates a new TaxDistrict object.
		' The optional property vstrKey can be used to set the Key of the object being added.
		' If not specified the collections default behaviour is used.
		
		On Error GoTo Add_Err
		
		Dim pobjTaxDistrict As clsTaxDistrict
		pobjTaxDistrict = New clsTaxDistrict
		
		If Len(vstrKey) = 0 Then
			mcolTaxDistrict.Add(pobjTaxDistrict)
		Else
			mcolTaxDistrict.Add(pobjTaxDistrict, vstrKey)
		End If
		
		Add = pobjTaxDistrict
		pobjTaxDistrict = Nothing
		
		Exit Function
Add_Err: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsTaxDistricts.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
		End With
		
	End Function
	
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsTaxDistrict
		'Used to retrieve TaxDistricts from the collection when the index or
		' the key is known.
		
		Get
			Item = mcolTaxDistrict.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		'Used to retrieve the number of TaxDistricts in the collection
		Get
			Count = mcolTaxDistrict.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolTaxDistrict.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim intIndex As Integer
		
		' Counting down means each removal never shifts an index still to be visited.
		For intIndex = mcolTaxDistrict.Count To 1 Step -1
			mcolTaxDistrict.Remove(intIndex)
		Next 
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		mcolTaxDistrict = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
End Class
