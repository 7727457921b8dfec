Option Strict Off
Option Explicit On
''' <summary>
''' Keyed collection of clsFBIRegistration records. Positions are 1-based, and every member relies on the
''' collection created in the constructor.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsFBIRegistrations_NET.clsFBIRegistrations")> Public Class clsFBIRegistrations
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsFBIRegistrations"
	
	'Collections declarations
	Private mcolFBIRegistration As Collection
	
	'The CollectionObj property points back to this object.
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolFBIRegistration
		End Get
	End Property
	
	
	'Collection Object management
	Public Function Add(Optional ByVal vstrKey As String = "") As clsFBIRegistration
		'Creates a new FBIRegistration object.
		' The optional property vstrKey can be used to set the Key of the object being added.
		' If not specified the collections default behaviour is used.
		
		On Error GoTo Add_Err
		
		Dim pobjFBIRegistration As clsFBIRegistration
		pobjFBIRegistration = New clsFBIRegistration
		
		If Len(vstrKey) = 0 Then
			mcolFBIRegistration.Add(pobjFBIRegistration)
		Else
			mcolFBIRegistration.Add(pobjFBIRegistration, vstrKey)
		End If
		
		Add = pobjFBIRegistration
		pobjFBIRegistration = Nothing
		
		Exit Function
Add_Err: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsFBIRegistrations.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
		End With
		
	End Function
	
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsFBIRegistration
		'Used to retrieve FBIRegistrations from the collection when the index or
		' the key is known.
		
		Get
			Item = mcolFBIRegistration.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		'Used to retrieve the number of FBIRegistrations in the collection
		Get
			Count = mcolFBIRegistration.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolFBIRegistration.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim intIndex As Integer
		
		' Counting down means each removal never shifts an index still to be visited.
		For intIndex = mcolFBIRegistration.Count To 1 Step -1
			mcolFBIRegistration.Remove(intIndex)
		Next 
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		mcolFBIRegistration = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
End Class
