<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAEFlags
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
        Me.pnlHeader = New System.Windows.Forms.Panel()
        Me.lblHeaderTitle = New System.Windows.Forms.Label()
        Me.pnlFooter = New System.Windows.Forms.Panel()
        Me.cmdAEHistoryFix = New System.Windows.Forms.Button()
        Me.btmPopulateList = New System.Windows.Forms.Button()
        Me.pnlHR = New System.Windows.Forms.Panel()
        Me.btnMainAction = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.label1 = New System.Windows.Forms.Label()
        Me.lstAEEmployees = New System.Windows.Forms.ListBox()
        Me.prgEmployees = New System.Windows.Forms.ProgressBar()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnSelectAll = New System.Windows.Forms.Button()
        Me.btnDeselectAll = New System.Windows.Forms.Button()
        Me.pnlHeader.SuspendLayout()
        Me.pnlFooter.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlHeader
        '
        Me.pnlHeader.AutoSize = True
        Me.pnlHeader.BackColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.pnlHeader.Controls.Add(Me.lblHeaderTitle)
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeader.Location = New System.Drawing.Point(0, 0)
        Me.pnlHeader.MinimumSize = New System.Drawing.Size(60, 70)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(793, 70)
        Me.pnlHeader.TabIndex = 73
        '
        'lblHeaderTitle
        '
        Me.lblHeaderTitle.AutoSize = True
        Me.lblHeaderTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblHeaderTitle.Font = New System.Drawing.Font("Segoe UI", 19.0!)
        Me.lblHeaderTitle.ForeColor = System.Drawing.Color.White
        Me.lblHeaderTitle.Location = New System.Drawing.Point(21, 16)
        Me.lblHeaderTitle.Name = "lblHeaderTitle"
        Me.lblHeaderTitle.Size = New System.Drawing.Size(225, 36)
        Me.lblHeaderTitle.TabIndex = 25
        Me.lblHeaderTitle.Tag = "headertitle"
        Me.lblHeaderTitle.Text = "Fix AE Active Flags"
        '
        'pnlFooter
        '
        Me.pnlFooter.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlFooter.Controls.Add(Me.btmPopulateList)
        Me.pnlFooter.Controls.Add(Me.pnlHR)
        Me.pnlFooter.Controls.Add(Me.btnMainAction)
        Me.pnlFooter.Controls.Add(Me.btnClose)
        Me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFooter.Location = New System.Drawing.Point(0, 682)
        Me.pnlFooter.Name = "pnlFooter"
        Me.pnlFooter.Size = New System.Drawing.Size(793, 80)
        Me.pnlFooter.TabIndex = 83
        '
        'cmdAEHistoryFix
        '
        Me.cmdAEHistoryFix.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAEHistoryFix.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.cmdAEHistoryFix.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdAEHistoryFix.FlatAppearance.BorderSize = 0
        Me.cmdAEHistoryFix.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAEHistoryFix.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.cmdAEHistoryFix.ForeColor = System.Drawing.Color.White
        Me.cmdAEHistoryFix.Location = New System.Drawing.Point(583, 324)
        Me.cmdAEHistoryFix.Name = "cmdAEHistoryFix"
        Me.cmdAEHistoryFix.Size = New System.Drawing.Size(158, 92)
        Me.cmdAEHistoryFix.TabIndex = 15
        Me.cmdAEHistoryFix.Tag = "MainAction"
        Me.cmdAEHistoryFix.Text = "Fix AE History Records dated 01/04/2016"
        Me.cmdAEHistoryFix.UseVisualStyleBackColor = False
        '
        'btmPopulateList
        '
        Me.btmPopulateList.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btmPopulateList.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btmPopulateList.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btmPopulateList.FlatAppearance.BorderSize = 0
        Me.btmPopulateList.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btmPopulateList.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btmPopulateList.ForeColor = System.Drawing.Color.White
        Me.btmPopulateList.Location = New System.Drawing.Point(282, 20)
        Me.btmPopulateList.Name = "btmPopulateList"
        Me.btmPopulateList.Size = New System.Drawing.Size(158, 42)
        Me.btmPopulateList.TabIndex = 14
        Me.btmPopulateList.Tag = "MainAction"
        Me.btmPopulateList.Text = "Populate List"
        Me.btmPopulateList.UseVisualStyleBackColor = False
        '
        'pnlHR
        '
        Me.pnlHR.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlHR.BackColor = System.Drawing.Color.LightGray
        Me.pnlHR.Location = New System.Drawing.Point(-11, 2)
        Me.pnlHR.Name = "pnlHR"
        Me.pnlHR.Size = New System.Drawing.Size(825, 1)
        Me.pnlHR.TabIndex = 13
        Me.pnlHR.Tag = "horizontalrule"
        '
        'btnMainAction
        '
        Me.btnMainAction.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMainAction.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnMainAction.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMainAction.Enabled = False
        Me.btnMainAction.FlatAppearance.BorderSize = 0
        Me.btnMainAction.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMainAction.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnMainAction.ForeColor = System.Drawing.Color.White
        Me.btnMainAction.Location = New System.Drawing.Point(446, 20)
        Me.btnMainAction.Name = "btnMainAction"
        Me.btnMainAction.Size = New System.Drawing.Size(158, 42)
        Me.btnMainAction.TabIndex = 11
        Me.btnMainAction.Tag = "MainAction"
        Me.btnMainAction.Text = "Fix AE Active Flags"
        Me.btnMainAction.UseVisualStyleBackColor = False
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.BackColor = System.Drawing.Color.White
        Me.btnClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnClose.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnClose.ForeColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.btnClose.Location = New System.Drawing.Point(610, 20)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(158, 42)
        Me.btnClose.TabIndex = 7
        Me.btnClose.Tag = "CancelAction"
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(12, 79)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(610, 23)
        Me.Label4.TabIndex = 91
        Me.Label4.Tag = "h4"
        Me.Label4.Text = "This application will show a list of employees that will be changed to AE Active "
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label1.ForeColor = System.Drawing.Color.Red
        Me.label1.Location = New System.Drawing.Point(12, 646)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(498, 21)
        Me.label1.TabIndex = 93
        Me.label1.Tag = "nostyle"
        Me.label1.Text = "We strongly advise you take a backup prior to running this application."
        '
        'lstAEEmployees
        '
        Me.lstAEEmployees.FormattingEnabled = True
        Me.lstAEEmployees.Location = New System.Drawing.Point(16, 128)
        Me.lstAEEmployees.Name = "lstAEEmployees"
        Me.lstAEEmployees.Size = New System.Drawing.Size(561, 472)
        Me.lstAEEmployees.TabIndex = 94
        '
        'prgEmployees
        '
        Me.prgEmployees.Location = New System.Drawing.Point(10, 618)
        Me.prgEmployees.Name = "prgEmployees"
        Me.prgEmployees.Size = New System.Drawing.Size(612, 25)
        Me.prgEmployees.TabIndex = 95
        Me.prgEmployees.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 102)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(536, 23)
        Me.Label2.TabIndex = 96
        Me.Label2.Tag = "h4"
        Me.Label2.Text = "Select employees that you wish to be updated by pressing CTRL Click"
        '
        'btnSelectAll
        '
        Me.btnSelectAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSelectAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnSelectAll.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSelectAll.FlatAppearance.BorderSize = 0
        Me.btnSelectAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSelectAll.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnSelectAll.ForeColor = System.Drawing.Color.White
        Me.btnSelectAll.Location = New System.Drawing.Point(583, 558)
        Me.btnSelectAll.Name = "btnSelectAll"
        Me.btnSelectAll.Size = New System.Drawing.Size(158, 42)
        Me.btnSelectAll.TabIndex = 15
        Me.btnSelectAll.Tag = "MainAction"
        Me.btnSelectAll.Text = "Select All"
        Me.btnSelectAll.UseVisualStyleBackColor = False
        '
        'btnDeselectAll
        '
        Me.btnDeselectAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDeselectAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.btnDeselectAll.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDeselectAll.FlatAppearance.BorderSize = 0
        Me.btnDeselectAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDeselectAll.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnDeselectAll.ForeColor = System.Drawing.Color.White
        Me.btnDeselectAll.Location = New System.Drawing.Point(583, 510)
        Me.btnDeselectAll.Name = "btnDeselectAll"
        Me.btnDeselectAll.Size = New System.Drawing.Size(158, 42)
        Me.btnDeselectAll.TabIndex = 97
        Me.btnDeselectAll.Tag = "MainAction"
        Me.btnDeselectAll.Text = "Deselect All"
        Me.btnDeselectAll.UseVisualStyleBackColor = False
        '
        'frmAEFlags
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(793, 762)
        Me.Controls.Add(Me.cmdAEHistoryFix)
        Me.Controls.Add(Me.btnDeselectAll)
        Me.Controls.Add(Me.btnSelectAll)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.prgEmployees)
        Me.Controls.Add(Me.lstAEEmployees)
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.pnlFooter)
        Me.Controls.Add(Me.pnlHeader)
        Me.Name = "frmAEFlags"
        Me.Text = "Fix AE Active flag"
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        Me.pnlFooter.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents pnlHeader As System.Windows.Forms.Panel
    Private WithEvents lblHeaderTitle As System.Windows.Forms.Label
    Private WithEvents pnlFooter As System.Windows.Forms.Panel
    Private WithEvents pnlHR As System.Windows.Forms.Panel
    Private WithEvents btnMainAction As System.Windows.Forms.Button
    Private WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents label1 As System.Windows.Forms.Label
    Private WithEvents btmPopulateList As System.Windows.Forms.Button
    Friend WithEvents lstAEEmployees As System.Windows.Forms.ListBox
    Friend WithEvents prgEmployees As System.Windows.Forms.ProgressBar
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents btnSelectAll As System.Windows.Forms.Button
    Private WithEvents btnDeselectAll As System.Windows.Forms.Button
    Private WithEvents cmdAEHistoryFix As System.Windows.Forms.Button
End Class
