Option Strict Off
Option Explicit On

''' <summary>
''' Keyed wrapper over a Microsoft.VisualBasic.Collection of clsEndOfYearPayAEO records. Positions
''' run from 1 and keys ignore case.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsEndOfYearPayAEOs_NET.clsEndOfYearPayAEOs")> Public Class clsEndOfYearPayAEOs
	
	'******************************************************************************
	'Description: Object to encapsulate EndOfYearPayAEOs
	'*************************************************************
	'* Name:             clsEndOfYearPayAEOs
	'* Created:          Dec 14 2004
	'*************************************************************
	
	'local variable to hold collection
	Private mcolEndOfYearPayAEO As Collection
	
	Private Const mstr_MODULE_NAME As String = "clsEndOfYearPayAEOs"
	'* External Methods
	
    Public ReadOnly Property CollectionObj() As Collection
        Get
            ' This hands back the inner collection itself, not a copy, so changes made through it
            ' show in this wrapper too.
            CollectionObj = mcolEndOfYearPayAEO

        End Get
    End Property

    ''' <summary>
    ''' Adding a key already present raises an error and leaves the collection unchanged. With no
    ''' key, the record can only be reached by position.
    ''' </summary>
    Public Function Add(Optional ByVal vstrKey As String = "") As clsEndOfYearPayAEO
        On Error GoTo ErrHandler
        'create a new object
        Dim objNewMember As clsEndOfYearPayAEO
        objNewMember = New clsEndOfYearPayAEO


        'if the caller passed in a key value, set it
        If Len(vstrKey) = 0 Then
            mcolEndOfYearPayAEO.Add(objNewMember)
        Else
            mcolEndOfYearPayAEO.Add(objNewMember, vstrKey)
        End If

        'return the object created
        Add = objNewMember
        objNewMember = Nothing

        Exit Function

ErrHandler:
        With Err
            ' Only errors from this assembly are relabelled with this method name. Every error is
            ' raised again to the caller.
            If .Source = My.Application.Info.AssemblyName Then .Source = "clsEndOfYearPayAEOs.Add"
            .Raise(Err.Number, .Source, .Description)
        End With

    End Function

    ''' <summary>
    ''' A number picks by position and a string by key. An unknown key, or a position outside 1 to
    ''' Count, raises an error.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsEndOfYearPayAEO
        Get
            'used when referencing an element in the collection
            'vntIndexKey contains either the Index or Key to the collection,
            'this is why it is declared as a Variant
            'Syntax: Set foo = x.Item(xyz) or Set foo = x.Item(5)
            Item = mcolEndOfYearPayAEO.Item(vvntIndexOrKey)
        End Get
    End Property


    Public ReadOnly Property Count() As Integer
        Get
            'used when retrieving the number of elements in the
            'collection. Syntax: Debug.Print x.Count
            Count = mcolEndOfYearPayAEO.Count()
        End Get
    End Property

    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        'used when removing an element from the collection
        'vntIndexKey contains either the Index or Key, which is why
        'it is declared as a Variant
        'Syntax: x.Remove(xyz)


        mcolEndOfYearPayAEO.Remove(vvntIndexOrKey)
    End Sub

    Public Sub Clear()
        Dim lngCount As Integer

        ' Removing from the highest position down keeps the lower positions valid. Counting upward
        ' would skip items and fail past the new end.
        For lngCount = mcolEndOfYearPayAEO.Count To 1 Step -1
            mcolEndOfYearPayAEO.Remove(lngCount)
        Next
    End Sub


    Private Sub Class_Initialize_Renamed()
        'creates the collection when this class is created
        mcolEndOfYearPayAEO = New Collection
    End Sub
    ''' <summary>
    ''' The collection is created only here. Without this call every member would throw a
    ''' NullReferenceException.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()
        'destroys collection when this class is terminated
        Call Clear()
        mcolEndOfYearPayAEO = Nothing
    End Sub
End Class
