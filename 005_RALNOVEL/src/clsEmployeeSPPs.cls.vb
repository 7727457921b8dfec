Option Strict Off
Option Explicit On

''' <summary>
''' Keyed wrapper over a Microsoft.VisualBasic.Collection of clsEmployeeSPP records. Positions start
''' at 1 and keys ignore case.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsEmployeeSPPs_NET.clsEmployeeSPPs")> Public Class clsEmployeeSPPs
	
	'******************************************************************************
	'Description: Object to encapsulate EmployeesSPP collection
	'*************************************************************
	'* Name:             clsEmployeeSPPs
	'* Created:          01 Decemeber 2004
	'*************************************************************
	
	'local variable to hold collection
	Private mcolEmployeeSPP As Collection
	
	Private Const mstr_MODULE_NAME As String = "clsEmployeeSPPs"
	'* External Methods
	
    Public ReadOnly Property CollectionObj() As Collection
        Get
            CollectionObj = mcolEmployeeSPP

        End Get
    End Property

    ''' <summary>
    ''' A duplicate key raises an error and nothing is added. An empty key leaves the record
    ''' reachable only by position.
    ''' </summary>
    Public Function Add(Optional ByVal vstrKey As String = "") As clsEmployeeSPP
        On Error GoTo ErrHandler
        'create a new object
        Dim objNewMember As clsEmployeeSPP
        objNewMember = New clsEmployeeSPP


        'if the caller passed in a key value, set it
        If Len(vstrKey) = 0 Then
            mcolEmployeeSPP.Add(objNewMember)
        Else
            mcolEmployeeSPP.Add(objNewMember, vstrKey)
        End If

        'return the object created
        Add = objNewMember
        objNewMember = Nothing

        Exit Function

ErrHandler:
        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = "clsEmployeeSPPs.Add"
            .Raise(Err.Number, .Source, .Description)
        End With

    End Function

    Default Public ReadOnly Property Item(ByVal vvntIndexOrKey As Object) As clsEmployeeSPP
        Get
            'used when referencing an element in the collection
            'vntIndexKey contains either the Index or Key to the collection,
            'this is why it is declared as a Variant
            'Syntax: Set foo = x.Item(xyz) or Set foo = x.Item(5)
            Item = mcolEmployeeSPP.Item(vvntIndexOrKey)
        End Get
    End Property


    Public ReadOnly Property Count() As Integer
        Get
            'used when retrieving the number of elements in the
            'collection. Syntax: Debug.Print x.Count
            Count = mcolEmployeeSPP.Count()
        End Get
    End Property

    ''' <summary>
    ''' After a removal, later positions shift down by one: removing position 2 of 5 makes the old
    ''' position 3 the new 2. A missing key raises an error.
    ''' </summary>
    Public Sub Remove(ByVal vvntIndexOrKey As Object)
        'used when removing an element from the collection
        'vntIndexKey contains either the Index or Key, which is why
        'it is declared as a Variant
        'Syntax: x.Remove(xyz)


        mcolEmployeeSPP.Remove(vvntIndexOrKey)
    End Sub

    Public Sub Clear()
        Dim lngCount As Integer

        ' Removing from the end keeps each remaining position valid. An empty collection skips the
        ' loop, and the removed keys may be used again afterwards.
        For lngCount = mcolEmployeeSPP.Count To 1 Step -1
            mcolEmployeeSPP.Remove(lngCount)
        Next
    End Sub


    Private Sub Class_Initialize_Renamed()
        'creates the collection when this class is created
        mcolEmployeeSPP = New Collection
    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()
        'destroys collection when this class is terminated
        Call Clear()
        mcolEmployeeSPP = Nothing
    End Sub
End Class
