Option Strict Off
Option Explicit On
''' <summary>
''' Keyed collection of clsCompanyWeek records. Positions are 1-based, and every member relies on the
''' collection created in the constructor.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsCompanyWeeks_NET.clsCompanyWeeks")> Public Class clsCompanyWeeks
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsCompanyWeeks"
	
	'Collections declarations
	Private mcolCompanyWeek As Collection
	
	'The CollectionObj property points back to this object.
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolCompanyWeek
		End Get
	End Property
	
	
	'Collection Object management
	Public Function Add(Optional ByVal vstrKey As String = "") As clsCompanyWeek
		'Creates a new CompanyWeek object.
		' The optional property vstrKey can be used to set the Key of the object being added.
		' If not specified the collections default behaviour is used.
		
		On Error GoTo Add_Err
		
		Dim pobjCompanyWeek As clsCompanyWeek
		pobjCompanyWeek = New clsCompanyWeek
		
		If Len(vstrKey) = 0 Then
			mcolCompanyWeek.Add(pobjCompanyWeek)
		Else
			mcolCompanyWeek.Add(pobjCompanyWeek, vstrKey)
		End If
		
		Add = pobjCompanyWeek
		pobjCompanyWeek = Nothing
		
		Exit Function
Add_Err: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsCompanyWeeks.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
		End With
		
	End Function
	
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsCompanyWeek
		'Used to retrieve CompanyWeeks from the collection when the index or
		' the key is known.
		
		Get
			Item = mcolCompanyWeek.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		'Used to retrieve the number of CompanyWeeks in the collection
		Get
			Count = mcolCompanyWeek.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolCompanyWeek.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim intIndex As Integer
		
		' Counting down means each removal never shifts an index still to be visited.
		For intIndex = mcolCompanyWeek.Count To 1 Step -1
			mcolCompanyWeek.Remove(intIndex)
		Next 
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		mcolCompanyWeek = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
End Class
