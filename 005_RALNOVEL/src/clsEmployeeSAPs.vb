Option Strict Off
Option Explicit On
''' <summary>
''' Keyed collection of clsEmployeeSAP records. Positions are 1-based, and every member relies on the
''' collection created in the constructor.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsEmployeeSAPs_NET.clsEmployeeSAPs")> Public Class clsEmployeeSAPs
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsEmployeeSAPs"
	
	'Collections declarations
	Private mcolEmployeeSAP As Collection
	
	'The CollectionObj property points back to this object.
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolEmployeeSAP
		End Get
	End Property
	
	
	'Collection Object management
	Public Function Add(Optional ByVal vstrKey As String = "") As clsEmployeeSAP
		'Creates a new EmployeeSAP object.
		' The optional property vstrKey can be used to set the Key of the object being added.
		' If not specified the collections default behaviour is used.
		
		On Error GoTo Add_Err
		
		Dim pobjEmployeeSAP As clsEmployeeSAP
		pobjEmployeeSAP = New clsEmployeeSAP
		
		If Len(vstrKey) = 0 Then
			mcolEmployeeSAP.Add(pobjEmployeeSAP)
		Else
			mcolEmployeeSAP.Add(pobjEmployeeSAP, vstrKey)
		End If
		
		Add = pobjEmployeeSAP
		pobjEmployeeSAP = Nothing
		
		Exit Function
Add_Err: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsEmployeeSAPs.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
		End With
		
	End Function
	
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsEmployeeSAP
		'Used to retrieve EmployeeSAPs from the collection when the index or
		' the key is known.
		
		Get
			Item = mcolEmployeeSAP.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		'Used to retrieve the number of EmployeeSAPs in the collection
		Get
			Count = mcolEmployeeSAP.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolEmployeeSAP.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim intIndex As Integer
		
		' Counting down means each removal never shifts an index still to be visited.
		For intIndex = mcolEmployeeSAP.Count To 1 Step -1
			mcolEmployeeSAP.Remove(intIndex)
		Next 
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		mcolEmployeeSAP = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
End Class
