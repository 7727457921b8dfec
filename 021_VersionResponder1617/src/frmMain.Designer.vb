<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lvwRelease = New System.Windows.Forms.ListView()
        Me.colAnswer = New System.Windows.Forms.ColumnHeader()
        Me.colValue = New System.Windows.Forms.ColumnHeader()
        Me.SuspendLayout()
        '
        'lvwRelease
        '
        Me.lvwRelease.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colAnswer, Me.colValue})
        Me.lvwRelease.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvwRelease.FullRowSelect = True
        Me.lvwRelease.Name = "lvwRelease"
        Me.lvwRelease.TabIndex = 0
        Me.lvwRelease.View = System.Windows.Forms.View.Details
        '
        'colAnswer
        '
        Me.colAnswer.Text = "Answer"
        Me.colAnswer.Width = 170
        '
        'colValue
        '
        Me.colValue.Text = "Value"
        Me.colValue.Width = 540
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(720, 230)
        Me.Controls.Add(Me.lvwRelease)
        Me.Name = "frmMain"
        Me.Text = "Version Responder"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lvwRelease As System.Windows.Forms.ListView
    Friend WithEvents colAnswer As System.Windows.Forms.ColumnHeader
    Friend WithEvents colValue As System.Windows.Forms.ColumnHeader
End Class
