Option Strict Off
Option Explicit On
''' <summary>
''' Keyed collection of clsRegistration records. Positions are 1-based, and every member relies on the
''' collection created in the constructor.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsRegistrations_NET.clsRegistrations")> Public Class clsRegistrations
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsRegistrations"
	
	'Collections declarations
	Private mcolRegistration As Collection
	
	'The CollectionObj property points back to this object.
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolRegistration
		End Get
	End Property
	
	
	'Collection Object management
	Public Function Add(Optional ByVal vstrKey As String = "") As clsRegistration
		'Creates a new Registration object.
		' The optional property vstrKey can be used to set the Key of the object being added.
		' If not specified the collections default behaviour is used.
		
		On Error GoTo Add_Err
		
		Dim pobjRegistration As clsRegistration
		pobjRegistration = New clsRegistration
		
		If Len(vstrKey) = 0 Then
			mcolRegistration.Add(pobjRegistration)
		Else
			mcolRegistration.Add(pobjRegistration, vstrKey)
		End If
		
		Add = pobjRegistration
		pobjRegistration = Nothing
		
		Exit Function
Add_Err: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsRegistrations.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
		End With
		
	End Function
	
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsRegistration
		'Used to retrieve Registrations from the collection when the index or
		' the key is known.
		
		Get
			Item = mcolRegistration.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		'Used to retrieve the number of Registrations in the collection
		Get
			Count = mcolRegistration.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolRegistration.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim intIndex As Integer
		
		' Counting down means each removal never shifts an index still to be visited.
		For intIndex = mcolRegistration.Count To 1 Step -1
			mcolRegistration.Remove(intIndex)
		Next 
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		mcolRegistration = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
End Class
