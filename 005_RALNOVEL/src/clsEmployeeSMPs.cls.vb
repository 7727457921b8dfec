Option Strict Off
Option Explicit On

''' <summary>
''' Keyed wrapper over a Microsoft.VisualBasic.Collection of clsEmployeeSMP records. Positions run
''' from 1 and keys ignore case.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsEmployeeSMPs_NET.clsEmployeeSMPs")> Public Class clsEmployeeSMPs
	
	'******************************************************************************
	'Description: Object to encapsulate EmployeeSMPs collection
	'*************************************************************
	'* Name:             clsEmployeeSMPs
	'* Created:          18/9/06
	'*************************************************************
	
	'local variable to hold collection
	Private mcolEmployeeSMP As Collection
	
	Private Const mstr_MODULE_NAME As String = "clsEmployeeSMPs"
	'* External Methods


    Public ReadOnly Property CollectionObj() As Collection
        Get
            CollectionObj = mcolEmployeeSMP

        End Get
    End Property

    ''' <summary>
    ''' A key already present raises an error and no record is added. With no key, the record can
    ''' only be found by position.
    ''' </summary>
    Public Function Add(Optional ByVal vstrKey As String = "") As clsEmployeeSMP
        On Error GoTo ErrHandler
        'create a new object
        Dim objNewMember As clsEmployeeSMP
        objNewMember = New clsEmployeeSMP


        'if the caller passed in a key value, set it
        If Len(vstrKey) = 0 Then
            mcolEmployeeSMP.Add(objNewMember)
        Else
            mcolEmployeeSMP.Add(objNewMember, vstrKey)
        End If

        'return the object created
        Add = objNewMember
        objNewMember = Nothing

        Exit Function

ErrHandler:
        With Err
            ' The source is renamed only for errors raised inside this assembly. The error is then
            ' raised again, so the caller always sees the failure.
            If .Source = My.Application.Info.AssemblyName Then .Source = "clsEmployeeSMPs.Add"
            .Raise(Err.Number, .Source, .Description)
        End With

    End Function

    ''' <summary>
    ''' A number selects by position and a string selects by key. A missing key, or a position
    ''' outside 1 to Count, raises an error.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsEmployeeSMP
        Get
            'used when referencing an element in the collection
            'vntIndexKey contains either the Index or Key to the collection,
            'this is why it is declared as a Variant
            'Syntax: Set foo = x.Item(xyz) or Set foo = x.Item(5)
            Item = mcolEmployeeSMP.Item(vvntIndexOrKey)
        End Get
    End Property


    Public ReadOnly Property Count() As Integer
        Get
            'used when retrieving the number of elements in the
            'collection. Syntax: Debug.Print x.Count
            Count = mcolEmployeeSMP.Count()
        End Get
    End Property

    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        'used when removing an element from the collection
        'vntIndexKey contains either the Index or Key, which is why
        'it is declared as a Variant
        'Syntax: x.Remove(xyz)


        mcolEmployeeSMP.Remove(vvntIndexOrKey)
    End Sub

    Public Sub Clear()
        Dim lngCount As Integer

        ' Counting down keeps the lower positions valid while removing. Counting up would skip
        ' every other item and run past the end.
        For lngCount = mcolEmployeeSMP.Count To 1 Step -1
            mcolEmployeeSMP.Remove(lngCount)
        Next
    End Sub


    Private Sub Class_Initialize_Renamed()
        'creates the collection when this class is created
        mcolEmployeeSMP = New Collection
    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()
        'destroys collection when this class is terminated
        Call Clear()
        mcolEmployeeSMP = Nothing
    End Sub
End Class
