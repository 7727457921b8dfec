Option Strict Off
Option Explicit On
''' <summary>
''' Keyed collection of clsBeneficiary records. Positions are 1-based, and every member relies on the
''' collection created in the constructor.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsBeneficiarys_NET.clsBeneficiarys")> Public Class clsBeneficiarys
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsBeneficiarys"
	
	'Collections declarations
	Private mcolBeneficiary As Collection
	
	'The CollectionObj property points back to this object.
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolBeneficiary
		End Get
	End Property
	
	
	'Collection Object management
	Public Function Add(Optional ByVal vstrKey As String = "") As clsBeneficiary
		'Creates a new Beneficiary object.
		' The optional property vstrKey can be used to set the Key of the object being added.
		' If not specified the collections default behaviour is used.
		
		On Error GoTo Add_Err
		
		Dim pobjBeneficiary As clsBeneficiary
		pobjBeneficiary = New clsBeneficiary
		
		If Len(vstrKey) = 0 Then
			mcolBeneficiary.Add(pobjBeneficiary)
		Else
			mcolBeneficiary.Add(pobjBeneficiary, vstrKey)
		End If
		
		Add = pobjBeneficiary
		pobjBeneficiary = Nothing
		
		Exit Function
Add_Err: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsBeneficiarys.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
		End With
		
	End Function
	
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsBeneficiary
		'Used to retrieve Beneficiarys from the collection when the index or
		' the key is known.
		
		Get
			Item = mcolBeneficiary.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		'Used to retrieve the number of Beneficiarys in the collection
		Get
			Count = mcolBeneficiary.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolBeneficiary.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim intIndex As Integer
		
		' Counting down means each removal never shifts an index still to be visited.
		For intIndex = mcolBeneficiary.Count To 1 Step -1
			mcolBeneficiary.Remove(intIndex)
		Next 
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		mcolBeneficiary = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
End Class
