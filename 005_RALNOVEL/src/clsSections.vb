Option Strict Off
Option Explicit On
''' <summary>
''' Keyed collection of clsSection records. Positions are 1-based, and every member relies on the
''' collection created in the constructor.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsSections_NET.clsSections")> Public Class clsSections
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsSections"
	
	'Collections declarations
	Private mcolSection As Collection
	
	'The CollectionObj property points back to this object.
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolSection
		End Get
	End Property
	
	
	'Collection Object management
	Public Function Add(Optional ByVal vstrKey As String = "") As clsSection
		'Creates a new Section object.
		' The optional property vstrKey can be used to set the Key of the object being added.
		' If not specified the collections default behaviour is used.
		
		On Error GoTo Add_Err
		
		Dim pobjSection As clsSection
		pobjSection = New clsSection
		
		If Len(vstrKey) = 0 Then
			mcolSection.Add(pobjSection)
		Else
			mcolSection.Add(pobjSection, vstrKey)
		End If
		
		Add = pobjSection
		pobjSection = Nothing
		
		Exit Function
Add_Err: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsSections.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
		End With
		
	End Function
	
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsSection
		'Used to retrieve Sections from the collection when the index or
		' the key is known.
		
		Get
			Item = mcolSection.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		'Used to retrieve the number of Sections in the collection
		Get
			Count = mcolSection.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolSection.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim intIndex As Integer
		
		' Counting down means each removal never shifts an index still to be visited.
		For intIndex = mcolSection.Count To 1 Step -1
			mcolSection.Remove(intIndex)
		Next 
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		mcolSection = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
End Class
