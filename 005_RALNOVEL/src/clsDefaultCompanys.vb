Option Strict Off
Option Explicit On
''' <summary>
''' Keyed collection of clsDefaultCompany records. Positions are 1-based, and every member relies on the
''' collection created in the constructor.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsDefaultCompanys_NET.clsDefaultCompanys")> Public Class clsDefaultCompanys
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsDefaultCompanys"
	
	'Collections declarations
	Private mcolDefaultCompany As Collection
	
	'The CollectionObj property points back to this object.
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolDefaultCompany
		End Get
	End Property
	
	
	'Collection Object management
	Public Function Add(Optional ByVal vstrKey As String = "") As clsDefaultCompany
		'Creates a new DefaultCompany object.
		' The optional property vstrKey can be used to set the Key of the object being added.
		' If not specified the collections default behaviour is used.
		
		On Error GoTo Add_Err
		
		Dim pobjDefaultCompany As clsDefaultCompany
		pobjDefaultCompany = New clsDefaultCompany
		
		If Len(vstrKey) = 0 Then
			mcolDefaultCompany.Add(pobjDefaultCompany)
		Else
			mcolDefaultCompany.Add(pobjDefaultCompany, vstrKey)
		End If
		
		Add = pobjDefaultCompany
		pobjDefaultCompany = Nothing
		
		Exit Function
Add_Err: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsDefaultCompanys.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
		End With
		
	End Function
	
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsDefaultCompany
		'Used to retrieve DefaultCompanys from the collection when the index or
		' the key is known.
		
		Get
			Item = mcolDefaultCompany.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		'Used to retrieve the number of DefaultCompanys in the collection
		Get
			Count = mcolDefaultCompany.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolDefaultCompany.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim intIndex As Integer
		
		' Counting down means each removal never shifts an index still to be visited.
		For intIndex = mcolDefaultCompany.Count To 1 Step -1
			mcolDefaultCompany.Remove(intIndex)
		Next 
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		mcolDefaultCompany = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
End Class
