Option Strict Off
Option Explicit On
''' <summary>
''' Keyed collection of clsPartnerDetails records. Positions are 1-based, and every member relies on the
''' collection created in the constructor.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsPartnerDetailss_NET.clsPartnerDetailss")> Public Class clsPartnerDetailss
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsPartnerDetailss"
	
	'Collections declarations
	Private mcolPartnerDetails As Collection
	
	'The CollectionObj property points back to this object.
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolPartnerDetails
		End Get
	End Property
	
	
	'Collection Object management
	Public Function Add(Optional ByVal vstrKey As String = "") As clsPartnerDetails
		'Creates a new PartnerDetails object.
		' The optional property vstrKey can be used to set the Key of the object being added.
		' If not specified the collections default behaviour is used.
		
		On Error GoTo Add_Err
		
		Dim pobjPartnerDetails As clsPartnerDetails
		pobjPartnerDetails = New clsPartnerDetails
		
		If Len(vstrKey) = 0 Then
			mcolPartnerDetails.Add(pobjPartnerDetails)
		Else
			mcolPartnerDetails.Add(pobjPartnerDetails, vstrKey)
		End If
		
		Add = pobjPartnerDetails
		pobjPartnerDetails = Nothing
		
		Exit Function
Add_Err: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsPartnerDetailss.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
		End With
		
	End Function
	
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsPartnerDetails
		'Used to retrieve PartnerDetailss from the collection when the index or
		' the key is known.
		
		Get
			Item = mcolPartnerDetails.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		'Used to retrieve the number of PartnerDetailss in the collection
		Get
			Count = mcolPartnerDetails.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolPartnerDetails.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim intIndex As Integer
		
		' Counting down means each removal never shifts an index still to be visited.
		For intIndex = mcolPartnerDetails.Count To 1 Step -1
			mcolPartnerDetails.Remove(intIndex)
		Next 
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		mcolPartnerDetails = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
End Class
