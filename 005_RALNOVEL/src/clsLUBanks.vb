Option Strict Off
Option Explicit On
''' <summary>
''' Keyed collection of clsLUBank records. Positions are 1-based, and every member relies on the
''' collection created in the constructor.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsLUBanks_NET.clsLUBanks")> Public Class clsLUBanks
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsLUBanks"
	
	'Collections declarations
	Private mcolLUBank As Collection
	
	'The CollectionObj property points back to this object.
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolLUBank
		End Get
	End Property
	
	
	'Collection Object management
	Public Function Add(Optional ByVal vstrKey As String = "") As clsLUBank
		'Creates a new LUBank object.
		' The optional property vstrKey can be used to set the Key of the object being added.
		' If not specified the collections default behaviour is used.
		
		On Error GoTo Add_Err
		
		Dim pobjLUBank As clsLUBank
		pobjLUBank = New clsLUBank
		
		If Len(vstrKey) = 0 Then
			mcolLUBank.Add(pobjLUBank)
		Else
			mcolLUBank.Add(pobjLUBank, vstrKey)
		End If
		
		Add = pobjLUBank
		pobjLUBank = Nothing
		
		Exit Function
Add_Err: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsLUBanks.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
		End With
		
	End Function
	
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsLUBank
		'Used to retrieve LUBanks from the collection when the index or
		' the key is known.
		
		Get
			Item = mcolLUBank.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		'Used to retrieve the number of LUBanks in the collection
		Get
			Count = mcolLUBank.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolLUBank.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim intIndex As Integer
		
		' Counting down means each removal never shifts an index still to be visited.
		For intIndex = mcolLUBank.Count To 1 Step -1
			mcolLUBank.Remove(intIndex)
		Next 
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		mcolLUBank = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
End Class
