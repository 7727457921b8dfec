Option Strict Off
Option Explicit On
''' <summary>
''' Keyed collection of clsConfiguration records. Positions are 1-based, and every member relies on the
''' collection created in the constructor.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsConfigurations_NET.clsConfigurations")> Public Class clsConfigurations
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsConfigurations"
	
	'Collections declarations
	Private mcolConfiguration As Collection
	
	'The CollectionObj property points back to this object.
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolConfiguration
		End Get
	End Property
	
	
	'Collection Object management
	Public Function Add(Optional ByVal vstrKey As String = "") As clsConfiguration
		'Creates a new Configuration object.
		' The optional property vstrKey can be used to set the Key of the object being added.
		' If not specified the collections default behaviour is used.
		
		On Error GoTo Add_Err
		
		Dim pobjConfiguration As clsConfiguration
		pobjConfiguration = New clsConfiguration
		
		If Len(vstrKey) = 0 Then
			mcolConfiguration.Add(pobjConfiguration)
		Else
			mcolConfiguration.Add(pobjConfiguration, vstrKey)
		End If
		
		Add = pobjConfiguration
		pobjConfiguration = Nothing
		
		Exit Function
Add_Err: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsConfigurations.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
		End With
		
	End Function
	
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsConfiguration
		'Used to retrieve Configurations from the collection when the index or
		' the key is known.
		
		Get
			Item = mcolConfiguration.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		'Used to retrieve the number of Configurations in the collection
		Get
			Count = mcolConfiguration.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolConfiguration.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim intIndex As Integer
		
		' Counting down means each removal never shifts an index still to be visited.
		For intIndex = mcolConfiguration.Count To 1 Step -1
			mcolConfiguration.Remove(intIndex)
		Next 
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		mcolConfiguration = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
End Class
