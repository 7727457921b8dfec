Imports System.Reflection

''' <summary>
''' Answers the program's modal windows while a test drives it: every tick it notes and closes the
''' message boxes (with the answer set) and the forms named to it, so that a job runs on as a user
''' who reads the message and presses the button would let it.
''' </summary>
Public NotInheritable Class DialogWatcher
    Implements IDisposable

    Private ReadOnly mtmrWatch As New Timer
    Private ReadOnly mastrForms As String()

    ''' <summary>
    ''' The text of each message box shown, in order.
    ''' </summary>
    Public ReadOnly Messages As New List(Of String)

    ''' <summary>
    ''' The name of each watched form that opened, in order.
    ''' </summary>
    Public ReadOnly FormsOpened As New List(Of String)

    Public Property Answer As DialogResult = DialogResult.OK

    Public Sub New(ByVal ParamArray vastrForms As String())
        mastrForms = vastrForms
        mtmrWatch.Interval = 100
        AddHandler mtmrWatch.Tick, AddressOf Watch
        mtmrWatch.Start()
    End Sub

    Private Sub Watch(ByVal sender As Object, ByVal e As EventArgs)
        For Each lfrmForm As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If lfrmForm.GetType().Name = "MessageBoxForm" AndAlso lfrmForm.Visible Then
                Messages.Add(CStr(lfrmForm.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(lfrmForm)))
                lfrmForm.DialogResult = Answer
            ElseIf mastrForms.Contains(lfrmForm.GetType().Name) AndAlso lfrmForm.Visible Then
                FormsOpened.Add(lfrmForm.GetType().Name)
                lfrmForm.Close()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Lets the windows' messages run for a while outside any modal window.
    ''' </summary>
    Public Shared Sub Pump(Optional ByVal vintMilliseconds As Integer = 300)
        Dim ldtmUntil = Date.Now.AddMilliseconds(vintMilliseconds)
        Do While Date.Now < ldtmUntil
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        mtmrWatch.Stop()
        mtmrWatch.Dispose()
    End Sub

End Class
