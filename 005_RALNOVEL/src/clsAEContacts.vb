Option Strict Off
Option Explicit On
''' <summary>
''' Keyed collection of clsAEContact records. Positions are 1-based, and every member relies on the
''' collection created in the constructor.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsAEContacts_NET.clsAEContacts")> Public Class clsAEContacts
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsAEContacts"
	
	'Collections declarations
	Private mcolAEContact As Collection
	
	'The CollectionObj property points back to this object.
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolAEContact
		End Get
	End Property
	
	
	'Collection Object management
	Public Function Add(Optional ByVal vstrKey As String = "") As clsAEContact
		'Creates a new AEContact object.
		' The optional property vstrKey can be used to set the Key of the object being added.
		' If not specified the collections default behaviour is used.
		
		On Error GoTo Add_Err
		
		Dim pobjAEContact As clsAEContact
		pobjAEContact = New clsAEContact
		
		If Len(vstrKey) = 0 Then
			mcolAEContact.Add(pobjAEContact)
		Else
			mcolAEContact.Add(pobjAEContact, vstrKey)
		End If
		
		Add = pobjAEContact
		pobjAEContact = Nothing
		
		Exit Function
Add_Err: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsAEContacts.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
		End With
		
	End Function
	
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsAEContact
		'Used to retrieve AEContacts from the collection when the index or
		' the key is known.
		
		Get
			Item = mcolAEContact.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		'Used to retrieve the number of AEContacts in the collection
		Get
			Count = mcolAEContact.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolAEContact.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim intIndex As Integer
		
		' Counting down means each removal never shifts an index still to be visited.
		For intIndex = mcolAEContact.Count To 1 Step -1
			mcolAEContact.Remove(intIndex)
		Next 
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		mcolAEContact = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
End Class
