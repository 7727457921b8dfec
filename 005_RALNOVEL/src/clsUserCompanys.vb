Option Strict Off
Option Explicit On
''' <summary>
''' Keyed collection of clsUserCompany records. Positions are 1-based, and every member relies on the
''' collection created in the constructor.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsUserCompanys_NET.clsUserCompanys")> Public Class clsUserCompanys
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsUserCompanys"
	
	'Collections declarations
	Private mcolUserCompany As Collection
	
	'The CollectionObj property points back to this object.
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolUserCompany
		End Get
	End Property
	
	
	'Collection Object management
	Public Function Add(Optional ByVal vstrKey As String = "") As clsUserCompany
		'Creates a new UserCompany object.
		' The optional property vstrKey can be used to set the Key of the object being added.
		' If not specified the collections default behaviour is used.
		
		On Error GoTo Add_Err
		
		Dim pobjUserCompany As clsUserCompany
		pobjUserCompany = New clsUserCompany
		
		If Len(vstrKey) = 0 Then
			mcolUserCompany.Add(pobjUserCompany)
		Else
			mcolUserCompany.Add(pobjUserCompany, vstrKey)
		End If
		
		Add = pobjUserCompany
		pobjUserCompany = Nothing
		
		Exit Function
Add_Err: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsUserCompanys.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
		End With
		
	End Function
	
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsUserCompany
		'Used to retrieve UserCompanys from the collection when the index or
		' the key is known.
		
		Get
			Item = mcolUserCompany.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		'Used to retrieve the number of UserCompanys in the collection
		Get
			Count = mcolUserCompany.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolUserCompany.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim intIndex As Integer
		
		' Counting down means each removal never shifts an index still to be visited.
		For intIndex = mcolUserCompany.Count To 1 Step -1
			mcolUserCompany.Remove(intIndex)
		Next 
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		mcolUserCompany = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
End Class
