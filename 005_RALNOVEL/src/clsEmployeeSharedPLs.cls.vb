Option Strict Off
Option Explicit On

''' <summary>
''' Keyed wrapper over a Microsoft.VisualBasic.Collection of clsEmployeeSharedPL items. Positions
''' run from 1 to Count, and keys match without regard to case.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsEmployeeSharedPLs")> Public Class clsEmployeeSharedPLs
	
	'local variable to hold collection
	Private mcolEmployeeSharedPL As Collection
	
	Private Const mstr_MODULE_NAME As String = "clsEmployeeSharedPLs"

    ''' <summary>
    ''' This returns the live inner collection, so anything added or removed through it also shows
    ''' in Count, Item and Clear here.
    ''' </summary>
    Public ReadOnly Property CollectionObj() As Collection
        Get
            CollectionObj = mcolEmployeeSharedPL

        End Get
    End Property
	
	''' <summary>
	''' An empty key adds the item unkeyed, so it can only be reached by position. A key already
	''' present raises an error and nothing is added.
	''' </summary>
	Public Function Add(Optional ByVal vstrKey As String = "") As clsEmployeeSharedPL
		On Error GoTo ErrHandler
		'create a new object
		Dim objNewMember As clsEmployeeSharedPL
		objNewMember = New clsEmployeeSharedPL
		
		
		'if the caller passed in a key value, set it
		If Len(vstrKey) = 0 Then
			mcolEmployeeSharedPL.Add(objNewMember)
		Else
			mcolEmployeeSharedPL.Add(objNewMember, vstrKey)
		End If
		
		'return the object created
		Add = objNewMember
		objNewMember = Nothing
		
		Exit Function
		
ErrHandler: 
		With Err
			If .Source = My.Application.Info.AssemblyName Then .Source = "clsEmployeeSharedPLs.Add"
			.Raise(Err.Number, .Source, .Description)
		End With
		
	End Function
	
	Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsEmployeeSharedPL
		Get
			'used when referencing an element in the collection
			'vntIndexKey contains either the Index or Key to the collection,
			'this is why it is declared as a Variant
			'Syntax: Set foo = x.Item(xyz) or Set foo = x.Item(5)
			Item = mcolEmployeeSharedPL.Item(vvntIndexOrKey)
		End Get
	End Property
	
	
	Public ReadOnly Property Count() As Integer
        Get
            'used when retrieving the number of elements in the
            'collection. Syntax: Debug.Print x.Count
            Count = mcolEmployeeSharedPL.Count()
        End Get
    End Property

    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        'used when removing an element from the collection
        'vntIndexKey contains either the Index or Key, which is why
        'it is declared as a Variant
        'Syntax: x.Remove(xyz)


        mcolEmployeeSharedPL.Remove(vvntIndexOrKey)
    End Sub

    Public Sub Clear()
        Dim lngCount As Integer

        For lngCount = mcolEmployeeSharedPL.Count To 1 Step -1
            mcolEmployeeSharedPL.Remove(lngCount)
        Next
    End Sub
	
	
	Private Sub Class_Initialize_Renamed()
		'creates the collection when this class is created
		mcolEmployeeSharedPL = New Collection
    End Sub
    ''' <summary>
    ''' The collection is made only here. Without this call every member would throw a
    ''' NullReferenceException.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub
	
	Private Sub Class_Terminate_Renamed()
		'destroys collection when this class is terminated
		Call Clear()
		mcolEmployeeSharedPL = Nothing
	End Sub
End Class
