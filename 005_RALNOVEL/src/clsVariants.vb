Option Strict Off
Option Explicit On
''' <summary>
''' Keyed collection of clsVariant records. Positions are 1-based, and every member relies on the
''' collection created in the constructor.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsVariants_NET.clsVariants")> Public Class clsVariants
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsVariants"
	
	'Collections declarations
	Private mcolVariant As Collection
	
	'The CollectionObj property points back to this object.
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolVariant
		End Get
	End Property
	
	
	'Collection Object management
	Public Function Add(Optional ByVal vstrKey As String = "") As clsVariant
		'Creates a new Variant object.
		' The optional property vstrKey can be used to set the Key of the object being added.
		' If not specified the collections default behaviour is used.
		
		On Error GoTo Add_Err
		
		Dim pobjVariant As clsVariant
		pobjVariant = New clsVariant
		
		If Len(vstrKey) = 0 Then
			mcolVariant.Add(pobjVariant)
		Else
			mcolVariant.Add(pobjVariant, vstrKey)
		End If
		
		Add = pobjVariant
		pobjVariant = Nothing
		
		Exit Function
Add_Err: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsVariants.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
		End With
		
	End Function
	
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsVariant
		'Used to retrieve Variants from the collection when the index or
		' the key is known.
		
		Get
			Item = mcolVariant.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		'Used to retrieve the number of Variants in the collection
		Get
			Count = mcolVariant.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolVariant.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim intIndex As Integer
		
		' Counting down means each removal never shifts an index still to be visited.
		For intIndex = mcolVariant.Count To 1 Step -1
			mcolVariant.Remove(intIndex)
		Next 
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		mcolVariant = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
End Class
