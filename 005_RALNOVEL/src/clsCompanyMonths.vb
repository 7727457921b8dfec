Option Strict Off
Option Explicit On
''' <summary>
''' Keyed collection of clsCompanyMonth records. Positions are 1-based, and every member relies on the
''' collection created in the constructor.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsCompanyMonths_NET.clsCompanyMonths")> Public Class clsCompanyMonths
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsCompanyMonths"
	
	'Collections declarations
	Private mcolCompanyMonth As Collection
	
	'The CollectionObj property points back to this object.
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolCompanyMonth
		End Get
	End Property
	
	
	'Collection Object management
	Public Function Add(Optional ByVal vstrKey As String = "") As clsCompanyMonth
		'Creates a new CompanyMonth object.
		' The optional property vstrKey can be used to set the Key of the object being added.
		' If not specified the collections default behaviour is used.
		
		On Error GoTo Add_Err
		
		Dim pobjCompanyMonth As clsCompanyMonth
		pobjCompanyMonth = New clsCompanyMonth
		
		If Len(vstrKey) = 0 Then
			mcolCompanyMonth.Add(pobjCompanyMonth)
		Else
			mcolCompanyMonth.Add(pobjCompanyMonth, vstrKey)
		End If
		
		Add = pobjCompanyMonth
		pobjCompanyMonth = Nothing
		
		Exit Function
Add_Err: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsCompanyMonths.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
		End With
		
	End Function
	
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsCompanyMonth
		'Used to retrieve CompanyMonths from the collection when the index or
		' the key is known.
		
		Get
			Item = mcolCompanyMonth.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		'Used to retrieve the number of CompanyMonths in the collection
		Get
			Count = mcolCompanyMonth.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolCompanyMonth.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim intIndex As Integer
		
		' Counting down means each removal never shifts an index still to be visited.
		For intIndex = mcolCompanyMonth.Count To 1 Step -1
			mcolCompanyMonth.Remove(intIndex)
		Next 
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		mcolCompanyMonth = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
End Class
