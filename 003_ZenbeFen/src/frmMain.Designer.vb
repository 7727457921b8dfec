<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblSourceFolder = New System.Windows.Forms.Label()
        Me.txtSourceFolder = New System.Windows.Forms.TextBox()
        Me.lblSection = New System.Windows.Forms.Label()
        Me.cboSection = New System.Windows.Forms.ComboBox()
        Me.chkListAll = New System.Windows.Forms.CheckBox()
        Me.lstCompanies = New System.Windows.Forms.ListBox()
        Me.lblCompanyTotal = New System.Windows.Forms.Label()
        Me.lblCompanyTotalQty = New System.Windows.Forms.Label()
        Me.lblCompanySelection = New System.Windows.Forms.Label()
        Me.lblCompanySelectionQty = New System.Windows.Forms.Label()
        Me.lblPayFrequency = New System.Windows.Forms.Label()
        Me.cboPayFrequency = New System.Windows.Forms.ComboBox()
        Me.chkUpliftTaxCodes = New System.Windows.Forms.CheckBox()
        Me.lblUpliftL = New System.Windows.Forms.Label()
        Me.txtUpliftL = New System.Windows.Forms.TextBox()
        Me.lblUpliftM = New System.Windows.Forms.Label()
        Me.txtUpliftM = New System.Windows.Forms.TextBox()
        Me.lblUpliftN = New System.Windows.Forms.Label()
        Me.txtUpliftN = New System.Windows.Forms.TextBox()
        Me.lblUpliftOther = New System.Windows.Forms.Label()
        Me.txtUpliftOther = New System.Windows.Forms.TextBox()
        Me.lblProgress = New System.Windows.Forms.Label()
        Me.lblCommentsFile = New System.Windows.Forms.Label()
        Me.cmdMigrate = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblSourceFolder
        '
        Me.lblSourceFolder.Location = New System.Drawing.Point(12, 15)
        Me.lblSourceFolder.Name = "lblSourceFolder"
        Me.lblSourceFolder.Size = New System.Drawing.Size(96, 20)
        Me.lblSourceFolder.Text = "Source folder"
        '
        'txtSourceFolder
        '
        Me.txtSourceFolder.Location = New System.Drawing.Point(112, 12)
        Me.txtSourceFolder.Name = "txtSourceFolder"
        Me.txtSourceFolder.Size = New System.Drawing.Size(456, 20)
        Me.txtSourceFolder.TabIndex = 0
        '
        'lblSection
        '
        Me.lblSection.Location = New System.Drawing.Point(12, 45)
        Me.lblSection.Name = "lblSection"
        Me.lblSection.Size = New System.Drawing.Size(96, 20)
        Me.lblSection.Text = "Section"
        '
        'cboSection
        '
        Me.cboSection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSection.Location = New System.Drawing.Point(112, 42)
        Me.cboSection.Name = "cboSection"
        Me.cboSection.Size = New System.Drawing.Size(300, 21)
        Me.cboSection.TabIndex = 1
        '
        'chkListAll
        '
        Me.chkListAll.Location = New System.Drawing.Point(430, 42)
        Me.chkListAll.Name = "chkListAll"
        Me.chkListAll.Size = New System.Drawing.Size(138, 21)
        Me.chkListAll.TabIndex = 2
        Me.chkListAll.Text = "List all companies"
        '
        'lstCompanies
        '
        Me.lstCompanies.Location = New System.Drawing.Point(12, 72)
        Me.lstCompanies.Name = "lstCompanies"
        Me.lstCompanies.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstCompanies.Size = New System.Drawing.Size(556, 212)
        Me.lstCompanies.TabIndex = 3
        '
        'lblCompanyTotal
        '
        Me.lblCompanyTotal.Location = New System.Drawing.Point(12, 292)
        Me.lblCompanyTotal.Name = "lblCompanyTotal"
        Me.lblCompanyTotal.Size = New System.Drawing.Size(110, 20)
        Me.lblCompanyTotal.Text = "Companies listed"
        '
        'lblCompanyTotalQty
        '
        Me.lblCompanyTotalQty.Location = New System.Drawing.Point(124, 292)
        Me.lblCompanyTotalQty.Name = "lblCompanyTotalQty"
        Me.lblCompanyTotalQty.Size = New System.Drawing.Size(60, 20)
        Me.lblCompanyTotalQty.Text = "0"
        '
        'lblCompanySelection
        '
        Me.lblCompanySelection.Location = New System.Drawing.Point(200, 292)
        Me.lblCompanySelection.Name = "lblCompanySelection"
        Me.lblCompanySelection.Size = New System.Drawing.Size(120, 20)
        Me.lblCompanySelection.Text = "Companies selected"
        '
        'lblCompanySelectionQty
        '
        Me.lblCompanySelectionQty.Location = New System.Drawing.Point(322, 292)
        Me.lblCompanySelectionQty.Name = "lblCompanySelectionQty"
        Me.lblCompanySelectionQty.Size = New System.Drawing.Size(60, 20)
        Me.lblCompanySelectionQty.Text = "0"
        '
        'lblPayFrequency
        '
        Me.lblPayFrequency.Location = New System.Drawing.Point(12, 322)
        Me.lblPayFrequency.Name = "lblPayFrequency"
        Me.lblPayFrequency.Size = New System.Drawing.Size(96, 20)
        Me.lblPayFrequency.Text = "Pay frequency"
        '
        'cboPayFrequency
        '
        Me.cboPayFrequency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPayFrequency.Items.AddRange(New Object() {"ALL", "MONTHLY", "2-WEEKLY", "4-WEEKLY", "WEEKLY"})
        Me.cboPayFrequency.Location = New System.Drawing.Point(112, 319)
        Me.cboPayFrequency.Name = "cboPayFrequency"
        Me.cboPayFrequency.Size = New System.Drawing.Size(120, 21)
        Me.cboPayFrequency.TabIndex = 4
        '
        'chkUpliftTaxCodes
        '
        Me.chkUpliftTaxCodes.Location = New System.Drawing.Point(12, 352)
        Me.chkUpliftTaxCodes.Name = "chkUpliftTaxCodes"
        Me.chkUpliftTaxCodes.Size = New System.Drawing.Size(130, 21)
        Me.chkUpliftTaxCodes.TabIndex = 5
        Me.chkUpliftTaxCodes.Text = "Uplift tax codes by"
        '
        'lblUpliftL, txtUpliftL, lblUpliftM, txtUpliftM, lblUpliftN, txtUpliftN, lblUpliftOther, txtUpliftOther
        '
        Me.lblUpliftL.Location = New System.Drawing.Point(150, 355)
        Me.lblUpliftL.Size = New System.Drawing.Size(16, 20)
        Me.lblUpliftL.Text = "L"
        Me.txtUpliftL.Location = New System.Drawing.Point(168, 352)
        Me.txtUpliftL.Name = "txtUpliftL"
        Me.txtUpliftL.Size = New System.Drawing.Size(40, 20)
        Me.txtUpliftL.TabIndex = 6
        Me.txtUpliftL.Text = "0"
        Me.lblUpliftM.Location = New System.Drawing.Point(216, 355)
        Me.lblUpliftM.Size = New System.Drawing.Size(18, 20)
        Me.lblUpliftM.Text = "M"
        Me.txtUpliftM.Location = New System.Drawing.Point(236, 352)
        Me.txtUpliftM.Name = "txtUpliftM"
        Me.txtUpliftM.Size = New System.Drawing.Size(40, 20)
        Me.txtUpliftM.TabIndex = 7
        Me.txtUpliftM.Text = "0"
        Me.lblUpliftN.Location = New System.Drawing.Point(284, 355)
        Me.lblUpliftN.Size = New System.Drawing.Size(16, 20)
        Me.lblUpliftN.Text = "N"
        Me.txtUpliftN.Location = New System.Drawing.Point(302, 352)
        Me.txtUpliftN.Name = "txtUpliftN"
        Me.txtUpliftN.Size = New System.Drawing.Size(40, 20)
        Me.txtUpliftN.TabIndex = 8
        Me.txtUpliftN.Text = "0"
        Me.lblUpliftOther.Location = New System.Drawing.Point(350, 355)
        Me.lblUpliftOther.Size = New System.Drawing.Size(100, 20)
        Me.lblUpliftOther.Text = "All other codes"
        Me.txtUpliftOther.Location = New System.Drawing.Point(452, 352)
        Me.txtUpliftOther.Name = "txtUpliftOther"
        Me.txtUpliftOther.Size = New System.Drawing.Size(40, 20)
        Me.txtUpliftOther.TabIndex = 9
        Me.txtUpliftOther.Text = "0"
        '
        'lblProgress
        '
        Me.lblProgress.Location = New System.Drawing.Point(12, 384)
        Me.lblProgress.Name = "lblProgress"
        Me.lblProgress.Size = New System.Drawing.Size(556, 20)
        '
        'lblCommentsFile
        '
        Me.lblCommentsFile.Location = New System.Drawing.Point(12, 410)
        Me.lblCommentsFile.Name = "lblCommentsFile"
        Me.lblCommentsFile.Size = New System.Drawing.Size(556, 20)
        '
        'cmdMigrate
        '
        Me.cmdMigrate.Location = New System.Drawing.Point(382, 440)
        Me.cmdMigrate.Name = "cmdMigrate"
        Me.cmdMigrate.Size = New System.Drawing.Size(90, 26)
        Me.cmdMigrate.TabIndex = 10
        Me.cmdMigrate.Text = "&Migrate"
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(478, 440)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(90, 26)
        Me.cmdClose.TabIndex = 11
        Me.cmdClose.Text = "&Close"
        '
        'frmMain
        '
        Me.ClientSize = New System.Drawing.Size(580, 478)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblSourceFolder, Me.txtSourceFolder, Me.lblSection, Me.cboSection, _
            Me.chkListAll, Me.lstCompanies, Me.lblCompanyTotal, Me.lblCompanyTotalQty, Me.lblCompanySelection, Me.lblCompanySelectionQty, _
            Me.lblPayFrequency, Me.cboPayFrequency, Me.chkUpliftTaxCodes, Me.lblUpliftL, Me.txtUpliftL, Me.lblUpliftM, Me.txtUpliftM, _
            Me.lblUpliftN, Me.txtUpliftN, Me.lblUpliftOther, Me.txtUpliftOther, Me.lblProgress, Me.lblCommentsFile, Me.cmdMigrate, Me.cmdClose})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblSourceFolder As System.Windows.Forms.Label
    Friend WithEvents txtSourceFolder As System.Windows.Forms.TextBox
    Friend WithEvents lblSection As System.Windows.Forms.Label
    Friend WithEvents cboSection As System.Windows.Forms.ComboBox
    Friend WithEvents chkListAll As System.Windows.Forms.CheckBox
    Friend WithEvents lstCompanies As System.Windows.Forms.ListBox
    Friend WithEvents lblCompanyTotal As System.Windows.Forms.Label
    Friend WithEvents lblCompanyTotalQty As System.Windows.Forms.Label
    Friend WithEvents lblCompanySelection As System.Windows.Forms.Label
    Friend WithEvents lblCompanySelectionQty As System.Windows.Forms.Label
    Friend WithEvents lblPayFrequency As System.Windows.Forms.Label
    Friend WithEvents cboPayFrequency As System.Windows.Forms.ComboBox
    Friend WithEvents chkUpliftTaxCodes As System.Windows.Forms.CheckBox
    Friend WithEvents lblUpliftL As System.Windows.Forms.Label
    Friend WithEvents txtUpliftL As System.Windows.Forms.TextBox
    Friend WithEvents lblUpliftM As System.Windows.Forms.Label
    Friend WithEvents txtUpliftM As System.Windows.Forms.TextBox
    Friend WithEvents lblUpliftN As System.Windows.Forms.Label
    Friend WithEvents txtUpliftN As System.Windows.Forms.TextBox
    Friend WithEvents lblUpliftOther As System.Windows.Forms.Label
    Friend WithEvents txtUpliftOther As System.Windows.Forms.TextBox
    Friend WithEvents lblProgress As System.Windows.Forms.Label
    Friend WithEvents lblCommentsFile As System.Windows.Forms.Label
    Friend WithEvents cmdMigrate As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button

End Class
