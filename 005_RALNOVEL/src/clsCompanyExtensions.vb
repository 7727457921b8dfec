Option Strict Off
Option Explicit On
''' <summary>
''' Keyed collection of clsCompanyExtension records. Positions are 1-based, and every member relies on the
''' collection created in the constructor.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsCompanyExtensions_NET.clsCompanyExtensions")> Public Class clsCompanyExtensions
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsCompanyExtensions"
	
	'Collections declarations
	Private mcolCompanyExtension As Collection
	
	'The CollectionObj property points back to this object.
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolCompanyExtension
		End Get
	End Property
	
	
	'Collection Object management
	Public Function Add(Optional ByVal vstrKey As String = "") As clsCompanyExtension
		'Creates a new CompanyExtension object.
		' The optional property vstrKey can be used to set the Key of the object being added.
		' If not specified the collections default behaviour is used.
		
		On Error GoTo Add_Err
		
		Dim pobjCompanyExtension As clsCompanyExtension
		pobjCompanyExtension = New clsCompanyExtension
		
		If Len(vstrKey) = 0 Then
			mcolCompanyExtension.Add(pobjCompanyExtension)
		Else
			mcolCompanyExtension.Add(pobjCompanyExtension, vstrKey)
		End If
		
		Add = pobjCompanyExtension
		pobjCompanyExtension = Nothing
		
		Exit Function
Add_Err: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsCompanyExtensions.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
		End With
		
	End Function
	
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsCompanyExtension
		'Used to retrieve CompanyExtensions from the collection when the index or
		' the key is known.
		
		Get
			Item = mcolCompanyExtension.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		'Used to retrieve the number of CompanyExtensions in the collection
		Get
			Count = mcolCompanyExtension.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolCompanyExtension.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim intIndex As Integer
		
		' Counting down means each removal never shifts an index still to be visited.
		For intIndex = mcolCompanyExtension.Count To 1 Step -1
			mcolCompanyExtension.Remove(intIndex)
		Next 
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		mcolCompanyExtension = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
End Class
