' Part of the VB6 compatibility stand-in (see Support.vb): the control arrays of forms upgraded from
' VB6, which give controls placed one by one an index, and raise the events of any of them as their own.
Namespace Microsoft.VisualBasic.Compatibility.VB6

    ''' <summary>
    ''' Controls of one kind by index (Short), set by the form's designer code through SetIndex.
    ''' </summary>
    Public MustInherit Class ControlArray(Of T As Control)
        Inherits Component
        Implements ISupportInitialize

        Private ReadOnly mdicControls As New SortedDictionary(Of Short, T)

        Protected Sub New(ByVal Container As IContainer)
            Container.Add(Me)
        End Sub

        Public Sub SetIndex(ByVal o As T, ByVal Index As Short)
            mdicControls(Index) = o
            HookUpControlEvents(o)
        End Sub

        Public Function GetIndex(ByVal o As T) As Short
            For Each lkvpControl As KeyValuePair(Of Short, T) In mdicControls
                If lkvpControl.Value Is o Then
                    Return lkvpControl.Key
                End If
            Next
            Throw New ArgumentException("The control is not an element of this array.")
        End Function

        Default Public ReadOnly Property Item(ByVal Index As Short) As T
            Get
                Return mdicControls(Index)
            End Get
        End Property

        Protected Overridable Sub HookUpControlEvents(ByVal o As T)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

    End Class

    Public Class LabelArray
        Inherits ControlArray(Of Label)

        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub

    End Class

    Public Class RadioButtonArray
        Inherits ControlArray(Of RadioButton)

        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub

    End Class

    Public Class TextBoxArray
        Inherits ControlArray(Of TextBox)

        Public Event TextChanged As EventHandler
        Public Event Enter As EventHandler
        Public Event KeyPress As KeyPressEventHandler
        Public Event KeyUp As KeyEventHandler

        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub

        Protected Overrides Sub HookUpControlEvents(ByVal o As TextBox)
            AddHandler o.TextChanged, Sub(sender, e) RaiseEvent TextChanged(sender, e)
            AddHandler o.Enter, Sub(sender, e) RaiseEvent Enter(sender, e)
            AddHandler o.KeyPress, Sub(sender, e) RaiseEvent KeyPress(sender, e)
            AddHandler o.KeyUp, Sub(sender, e) RaiseEvent KeyUp(sender, e)
        End Sub

    End Class

End Namespace
