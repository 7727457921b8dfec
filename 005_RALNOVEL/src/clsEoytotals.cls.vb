Option Strict Off
Option Explicit On

''' <summary>
''' Keyed wrapper over a Microsoft.VisualBasic.Collection of clsEOYTotal records. Positions run from
''' 1 and keys ignore case.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsTempHolMaint_NET.clsEoytotals")> Public Class clsEoytotals

    '*************************************************************
    '* Name:             clsEoytotals
    '* Description:      Object to encapsulate EOY collection
    '* Created:          10/10/2006
    '*************************************************************

    'local variable to hold collection
    Private mcolEoytotal As Collection

    Private Const mstr_MODULE_NAME As String = "clsEoytotals"
    '* External Methods

    Public ReadOnly Property CollectionObj() As Collection
        Get
            CollectionObj = mcolEoytotal

        End Get
    End Property

    ''' <summary>
    ''' A duplicate key raises an error and no record is added. An empty key leaves the record
    ''' reachable only by position.
    ''' </summary>
    Public Function Add(Optional ByVal vstrKey As String = "") As clsEOYTotal
        On Error GoTo ErrHandler
        'create a new object
        Dim objNewMember As clsEOYTotal
        objNewMember = New clsEOYTotal


        'if the caller passed in a key value, set it
        If Len(vstrKey) = 0 Then
            mcolEoytotal.Add(objNewMember)
        Else
            mcolEoytotal.Add(objNewMember, vstrKey)
        End If

        'return the object created
        Add = objNewMember
        objNewMember = Nothing

        Exit Function

ErrHandler:
        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = "clsEoytotals.Add"
            .Raise(Err.Number, .Source, .Description)
        End With

    End Function

    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsEOYTotal
        Get
            'used when referencing an element in the collection
            'vntIndexKey contains either the Index or Key to the collection,
            'this is why it is declared as a Variant
            'Syntax: Set foo = x.Item(xyz) or Set foo = x.Item(5)
            Item = mcolEoytotal.Item(vvntIndexOrKey)
        End Get
    End Property


    Public ReadOnly Property Count() As Integer
        Get
            'used when retrieving the number of elements in the
            'collection. Syntax: Debug.Print x.Count
            Count = mcolEoytotal.Count()
        End Get
    End Property

    ''' <summary>
    ''' Later positions move down one after a removal: removing position 1 of 3 makes the old
    ''' position 2 the new 1. A missing key raises an error.
    ''' </summary>
    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        'used when removing an element from the collection
        'vntIndexKey contains either the Index or Key, which is why
        'it is declared as a Variant
        'Syntax: x.Remove(xyz)


        mcolEoytotal.Remove(vvntIndexOrKey)
    End Sub

    Public Sub Clear()
        Dim lngCount As Integer

        ' Counting down keeps each remaining position valid while removing. Keys are released, so
        ' they can be added again after Clear.
        For lngCount = mcolEoytotal.Count To 1 Step -1
            mcolEoytotal.Remove(lngCount)
        Next
    End Sub


    Private Sub Class_Initialize_Renamed()
        'creates the collection when this class is created
        mcolEoytotal = New Collection
    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()
        'destroys collection when this class is terminated
        Call Clear()
        mcolEoytotal = Nothing
    End Sub
End Class
