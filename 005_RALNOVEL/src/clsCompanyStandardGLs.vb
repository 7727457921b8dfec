Option Strict Off
Option Explicit On
''' <summary>
''' Keyed collection of clsCompanyStandardGL records. Positions are 1-based, and every member relies on the
''' collection created in the constructor.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsCompanyStandardGLs_NET.clsCompanyStandardGLs")> Public Class clsCompanyStandardGLs
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsCompanyStandardGLs"
	
	'Collections declarations
	Private mcolCompanyStandardGL As Collection
	
	'The CollectionObj property points back to this object.
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolCompanyStandardGL
		End Get
	End Property
	
	
	'Collection Object management
	Public Function Add(Optional ByVal vstrKey As String = "") As clsCompanyStandardGL
		'Creates a new CompanyStandardGL object.
		' The optional property vstrKey can be used to set the Key of the object being added.
		' If not specified the collections default behaviour is used.
		
		On Error GoTo Add_Err
		
		Dim pobjCompanyStandardGL As clsCompanyStandardGL
		pobjCompanyStandardGL = New clsCompanyStandardGL
		
		If Len(vstrKey) = 0 Then
			mcolCompanyStandardGL.Add(pobjCompanyStandardGL)
		Else
			mcolCompanyStandardGL.Add(pobjCompanyStandardGL, vstrKey)
		End If
		
		Add = pobjCompanyStandardGL
		pobjCompanyStandardGL = Nothing
		
		Exit Function
Add_Err: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsCompanyStandardGLs.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
		End With
		
	End Function
	
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsCompanyStandardGL
		'Used to retrieve CompanyStandardGLs from the collection when the index or
		' the key is known.
		
		Get
			Item = mcolCompanyStandardGL.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		'Used to retrieve the number of CompanyStandardGLs in the collection
		Get
			Count = mcolCompanyStandardGL.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolCompanyStandardGL.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim intIndex As Integer
		
		' Counting down means each removal never shifts an index still to be visited.
		For intIndex = mcolCompanyStandardGL.Count To 1 Step -1
			mcolCompanyStandardGL.Remove(intIndex)
		Next 
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		mcolCompanyStandardGL = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
End Class
