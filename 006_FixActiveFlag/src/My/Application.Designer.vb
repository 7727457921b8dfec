Option Strict On
Option Explicit On

Namespace My

    ''' <summary>
    ''' The program's start: frmAEFlags is its startup form, and the program ends when it closes.
    ''' </summary>
    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.FixActiveFlag.frmAEFlags
        End Sub
    End Class
End Namespace
