Option Strict Off
Option Explicit On
''' <summary>
''' Keyed collection of clsDefaultUserManagement records. Positions are 1-based, and every member relies on the
''' collection created in the constructor.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsDefaultUserManagements_NET.clsDefaultUserManagements")> Public Class clsDefaultUserManagements
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsDefaultUserManagements"
	
	'Collections declarations
	Private mcolDefaultUserManagement As Collection
	
	'The CollectionObj property points back to this object.
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolDefaultUserManagement
		End Get
	End Property
	
	
	'Collection Object management
	Public Function Add(Optional ByVal vstrKey As String = "") As clsDefaultUserManagement
		'Creates a new DefaultUserManagement object.
		' The optional property vstrKey can be used to set the Key of the object being added.
		' If not specified the collections default behaviour is used.
		
		On Error GoTo Add_Err
		
		Dim pobjDefaultUserManagement As clsDefaultUserManagement
		pobjDefaultUserManagement = New clsDefaultUserManagement
		
		If Len(vstrKey) = 0 Then
			mcolDefaultUserManagement.Add(pobjDefaultUserManagement)
		Else
			mcolDefaultUserManagement.Add(pobjDefaultUserManagement, vstrKey)
		End If
		
		Add = pobjDefaultUserManagement
		pobjDefaultUserManagement = Nothing
		
		Exit Function
Add_Err: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsDefaultUserManagements.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
		End With
		
	End Function
	
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsDefaultUserManagement
		'Used to retrieve DefaultUserManagements from the collection when the index or
		' the key is known.
		
		Get
			Item = mcolDefaultUserManagement.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		'Used to retrieve the number of DefaultUserManagements in the collection
		Get
			Count = mcolDefaultUserManagement.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolDefaultUserManagement.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim intIndex As Integer
		
		' Counting down means each removal never shifts an index still to be visited.
		For intIndex = mcolDefaultUserManagement.Count To 1 Step -1
			mcolDefaultUserManagement.Remove(intIndex)
		Next 
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		mcolDefaultUserManagement = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
End Class
