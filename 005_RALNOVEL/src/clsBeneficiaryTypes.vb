Option Strict Off
Option Explicit On
''' <summary>
''' Keyed collection of clsBeneficiaryType records. Positions are 1-based, and every member relies on the
''' collection created in the constructor.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsBeneficiaryTypes_NET.clsBeneficiaryTypes")> Public Class clsBeneficiaryTypes
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsBeneficiaryTypes"
	
	'Collections declarations
	Private mcolBeneficiaryType As Collection
	
	'The CollectionObj property points back to this object.
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolBeneficiaryType
		End Get
	End Property
	
	
	'Collection Object management
	Public Function Add(Optional ByVal vstrKey As String = "") As clsBeneficiaryType
		'Creates a new BeneficiaryType object.
		' The optional property vstrKey can be used to set the Key of the object being added.
		' If not specified the collections default behaviour is used.
		
		On Error GoTo Add_Err
		
		Dim pobjBeneficiaryType As clsBeneficiaryType
		pobjBeneficiaryType = New clsBeneficiaryType
		
		If Len(vstrKey) = 0 Then
			mcolBeneficiaryType.Add(pobjBeneficiaryType)
		Else
			mcolBeneficiaryType.Add(pobjBeneficiaryType, vstrKey)
		End If
		
		Add = pobjBeneficiaryType
		pobjBeneficiaryType = Nothing
		
		Exit Function
Add_Err: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsBeneficiaryTypes.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
		End With
		
	End Function
	
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsBeneficiaryType
		'Used to retrieve BeneficiaryTypes from the collection when the index or
		' the key is known.
		
		Get
			Item = mcolBeneficiaryType.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		'Used to retrieve the number of BeneficiaryTypes in the collection
		Get
			Count = mcolBeneficiaryType.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolBeneficiaryType.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim intIndex As Integer
		
		' Counting down means each removal never shifts an index still to be visited.
		For intIndex = mcolBeneficiaryType.Count To 1 Step -1
			mcolBeneficiaryType.Remove(intIndex)
		Next 
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		mcolBeneficiaryType = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
End Class
