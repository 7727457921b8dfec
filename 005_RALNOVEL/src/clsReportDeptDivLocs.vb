Option Strict Off
Option Explicit On
''' <summary>
''' Keyed collection of clsReportDeptDivLoc records. Positions are 1-based, and every member relies on the
''' collection created in the constructor.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsReportDeptDivLocs_NET.clsReportDeptDivLocs")> Public Class clsReportDeptDivLocs
	
	' The name of this module for error-reporting purposes
	
	Private Const mstr_MODULE_NAME As String = "clsReportDeptDivLocs"
	
	'Collections declarations
	Private mcolReportDeptDivLoc As Collection
	
	'The CollectionObj property points back to this object.
	Public ReadOnly Property CollectionObj() As Collection
		Get
			CollectionObj = mcolReportDeptDivLoc
		End Get
	End Property
	
	
	'Collection Object management
	Public Function Add(Optional ByVal vstrKey As String = "") As clsReportDeptDivLoc
		'Creates a new ReportDeptDivLoc object.
		' The optional property vstrKey can be used to set the Key of the object being added.
		' If not specified the collections default behaviour is used.
		
		On Error GoTo Add_Err
		
		Dim pobjReportDeptDivLoc As clsReportDeptDivLoc
		pobjReportDeptDivLoc = New clsReportDeptDivLoc
		
		If Len(vstrKey) = 0 Then
			mcolReportDeptDivLoc.Add(pobjReportDeptDivLoc)
		Else
			mcolReportDeptDivLoc.Add(pobjReportDeptDivLoc, vstrKey)
		End If
		
		Add = pobjReportDeptDivLoc
		pobjReportDeptDivLoc = Nothing
		
		Exit Function
Add_Err: 
		With Err
			If UCase(.Source) = UCase(My.Application.Info.Title) Then
				.Source = "clsReportDeptDivLocs.Add"
			End If
			.Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
		End With
		
	End Function
	
	
	Public Default ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsReportDeptDivLoc
		'Used to retrieve ReportDeptDivLocs from the collection when the index or
		' the key is known.
		
		Get
			Item = mcolReportDeptDivLoc.Item(vvntIndexOrKey)
		End Get
	End Property
	
	Public ReadOnly Property Count() As Integer
		'Used to retrieve the number of ReportDeptDivLocs in the collection
		Get
			Count = mcolReportDeptDivLoc.Count
		End Get
	End Property
	
	Public Sub Remove(ByVal vvntIndexOrKey As Object)
		mcolReportDeptDivLoc.Remove(vvntIndexOrKey)
	End Sub
	
	Public Sub Clear()
		Dim intIndex As Integer
		
		' Counting down means each removal never shifts an index still to be visited.
		For intIndex = mcolReportDeptDivLoc.Count To 1 Step -1
			mcolReportDeptDivLoc.Remove(intIndex)
		Next 
	End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		mcolReportDeptDivLoc = New Collection
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub
End Class
