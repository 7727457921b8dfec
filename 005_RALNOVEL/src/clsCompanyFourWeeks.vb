Option Strict Off
Option Explicit On
''' <summary>
''' Keyed collection of clsCompanyFourWeek records. Positions are 1-based, and every member relies on the
''' collection created in the constructor.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsCompanyFourWeeks_NET.clsCompanyFourWeeks")> Public Class clsCompanyFourWeeks
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsCompanyFourWeeks"
	
	'Collections declarations
	Private mcolCompanyFourWeek As Collection
	
	'The CollectionObj property points back to this object.
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolCompanyFourWeek
		End Get
	End Property
	
	
	'Collection Object management
	Public Function Add(Optional ByVal vstrKey As String = "") As clsCompanyFourWeek
		'Creates a new CompanyFourWeek object.
		' The optional property vstrKey can be used to set the Key of the object being added.
		' If not specified the collections default behaviour is used.
		
		On Error GoTo Add_Err
		
		Dim pobjCompanyFourWeek As clsCompanyFourWeek
		pobjCompanyFourWeek = New clsCompanyFourWeek
		
		If Len(vstrKey) = 0 Then
			mcolCompanyFourWeek.Add(pobjCompanyFourWeek)
		Else
			mcolCompanyFourWeek.Add(pobjCompanyFourWeek, vstrKey)
		End If
		
		Add = pobjCompanyFourWeek
		pobjCompanyFourWeek = Nothing
		
		Exit Function
Add_Err: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsCompanyFourWeeks.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
		End With
		
	End Function
	
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsCompanyFourWeek
		'Used to retrieve CompanyFourWeeks from the collection when the index or
		' the key is known.
		
		Get
			Item = mcolCompanyFourWeek.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		'Used to retrieve the number of CompanyFourWeeks in the collection
		Get
			Count = mcolCompanyFourWeek.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolCompanyFourWeek.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim intIndex As Integer
		
		' Counting down means each removal never shifts an index still to be visited.
		For intIndex = mcolCompanyFourWeek.Count To 1 Step -1
			mcolCompanyFourWeek.Remove(intIndex)
		Next 
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		mcolCompanyFourWeek = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
End Class
