Imports DRADANIX.clsQTACBL

''' <summary>
''' The payroll program's main window, its startup form. On load it opens the database that
''' datafiles\payroll.ini beside the program names, fills gobjGlobalData from the stored
''' registration, configuration, variant, user and companies, and opens frmMain beside its menu.
''' With no stored registration the program runs in demonstration mode and offers the registration.
''' </summary>
Public Class frmMDI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Also used as the form's Name, which frmMain passes to Application.OpenForms to find this
    ''' window and refresh its menus.
    ''' </summary>
    Private Const mstr_MODULE_NAME As String = "frmMDI"

    Friend WithEvents mnuMain As MenuStrip
    Friend WithEvents mnuFile As ToolStripMenuItem
    Friend WithEvents mnuRegistration As ToolStripMenuItem
    Friend WithEvents mnuExit As ToolStripMenuItem
    Friend WithEvents mnuHMRC As ToolStripMenuItem
    Friend WithEvents mnuFBISubmission As ToolStripMenuItem
    Friend WithEvents mnuFBIQueryStatus As ToolStripMenuItem
    Friend WithEvents mnuHMRCIntermediaryReport As ToolStripMenuItem
    Friend WithEvents mnuAEReEnrolment As ToolStripMenuItem
    Friend WithEvents mnuPortalSettings As ToolStripMenuItem
    Friend WithEvents mnuTaxRates As ToolStripMenuItem
    Friend WithEvents pnlTaxYear As Panel
    Friend WithEvents lblTaxYear As Label
    ''' <summary>
    ''' Public so other forms can read the chosen tax year; on load it gets exactly one item,
    ''' gobjGlobalData.TaxYear.
    ''' </summary>
    Public WithEvents cboTaxYear As ComboBox

    Public Sub New()
        mnuMain = New MenuStrip
        mnuFile = New ToolStripMenuItem("&File")
        mnuRegistration = New ToolStripMenuItem("&Registration...")
        mnuExit = New ToolStripMenuItem("E&xit")
        mnuHMRC = New ToolStripMenuItem("&HMRC")
        mnuFBISubmission = New ToolStripMenuItem("&Submission...")
        mnuFBIQueryStatus = New ToolStripMenuItem("Submission &Status...")
        mnuHMRCIntermediaryReport = New ToolStripMenuItem("&Intermediary Report...")
        mnuAEReEnrolment = New ToolStripMenuItem("&AE Re-enrolment Date...")
        mnuPortalSettings = New ToolStripMenuItem("&Portal Settings...")
        mnuTaxRates = New ToolStripMenuItem("&Tax Rates...")
        pnlTaxYear = New Panel
        lblTaxYear = New Label
        cboTaxYear = New ComboBox

        mnuFile.DropDownItems.AddRange(New ToolStripItem() {mnuRegistration, mnuExit})
        mnuHMRC.DropDownItems.AddRange(New ToolStripItem() {mnuFBISubmission, mnuFBIQueryStatus, mnuHMRCIntermediaryReport})
        mnuMain.Items.AddRange(New ToolStripItem() {mnuFile, mnuHMRC, mnuAEReEnrolment, mnuPortalSettings, mnuTaxRates})
        lblTaxYear.Text = "Tax Year"
        lblTaxYear.AutoSize = True
        lblTaxYear.Location = New Point(8, 8)
        cboTaxYear.DropDownStyle = ComboBoxStyle.DropDownList
        cboTaxYear.Location = New Point(70, 4)
        pnlTaxYear.Dock = DockStyle.Top
        pnlTaxYear.Height = 30
        pnlTaxYear.Controls.AddRange(New Control() {lblTaxYear, cboTaxYear})

        ' Must be an MDI container so that frmMain can be given this form as its MdiParent in
        ' Load.
        IsMdiContainer = True
        MainMenuStrip = mnuMain
        Controls.Add(pnlTaxYear)
        ' Added after the panel, the menu strip is docked first and so sits above the tax-year
        ' panel at the top of the window.
        Controls.Add(mnuMain)
        Name = mstr_MODULE_NAME
        Text = "Payroll"
        Size = New Size(1024, 720)
    End Sub

#Region " Start "

    ''' <summary>
    ''' The steps run in a fixed order: the message helper, the settings file, the database, then
    ''' the global data that the tax year box, title, company tree and menus all read.
    ''' </summary>
    Private Sub frmMDI_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim lstrIniFile As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, gstr_INI_FILE_NAME)

        gobjMessage = New LORVAFEN.Message.clsMessage
        If Not IO.File.Exists(lstrIniFile) Then
            ' End stops the process at once, so no later step runs with the file or database
            ' missing.
            MsgBox(lstrIniFile & " is missing", MsgBoxStyle.Critical)
            End
        End If
        If Not OpenDatabase(lstrIniFile) Then
            MsgBox("The payroll database named in " & lstrIniFile & " cannot be opened.", MsgBoxStyle.Critical)
            End
        End If
        Try
            ' Any exception here skips the remaining steps and is shown by the Catch; the window
            ' stays open with whatever gobjGlobalData holds by then.
            LoadGlobalData()
            cboTaxYear.Items.Add(gobjGlobalData.TaxYear)
            ' Index 0 is valid because exactly one item was added on the line above.
            cboTaxYear.SelectedIndex = 0
            If gobjGlobalData.CurrentVariant IsNot Nothing Then Text = gobjGlobalData.CurrentVariant.ApplicationTitle
            frmMain.MdiParent = Me
            frmMain.Show()
            ' With no current company an empty name is passed, so no node is selected; when a node
            ' is selected, its AfterSelect handler in frmMain sets the current company and user
            ' settings again.
            frmMain.PopulateTreeView(If(gobjGlobalData.CurrentCompany Is Nothing, "", gobjGlobalData.CurrentCompany.CompanyName))
            EnableMenu()
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

    Private Sub frmMDI_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Shown fires after Load, so in demonstration mode the registration opens over the visible
        ' main window; the Nothing check covers a Load that failed before gobjGlobalData was
        ' created.
        If gobjGlobalData IsNot Nothing AndAlso gobjGlobalData.DemoMode Then ShowRegistration(False)
    End Sub

    ''' <summary>
    ''' Opens the database with the [Database] keys of the settings file.
    ''' </summary>
    Private Function OpenDatabase(ByVal vstrIniFile As String) As Boolean
        ' Keys are matched without regard to case, so DatabaseName and databasename find the same
        ' value.
        Dim ldicSettings As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Dim lstrLine As String
        Dim lintEquals As Integer

        ' Each line with an equals sign after at least one character becomes a key/value pair,
        ' both trimmed; section headers and other lines are skipped, and a later duplicate key
        ' overwrites an earlier one. Example: "DataSource = SRV1" stores SRV1 under DataSource.
        For Each lstrLine In IO.File.ReadAllLines(vstrIniFile)
            lintEquals = lstrLine.IndexOf("="c)
            If lintEquals > 0 Then ldicSettings(lstrLine.Substring(0, lintEquals).Trim) = lstrLine.Substring(lintEquals + 1).Trim
        Next
        gobjDRADANIX = New DRADANIX.clsQTACBL
        gobjDRADANIX.QGoldDatabaseType = 1
        ' A key absent from the file is passed as an empty string through IniValue; whether the
        ' connection opens decides whether Load carries on.
        Return gobjDRADANIX.QGoldOpenConnection(IniValue(ldicSettings, "DatabaseName"), IniValue(ldicSettings, "DatabaseName"), "", "",
                                                IniValue(ldicSettings, "DataSource"), IniValue(ldicSettings, "ConnectString"), IniValue(ldicSettings, "UserID"), "15")
    End Function

    Private Function IniValue(ByVal vdicSettings As Dictionary(Of String, String), ByVal vstrKey As String) As String
        Return If(vdicSettings.ContainsKey(vstrKey), vdicSettings(vstrKey), "")
    End Function

    ''' <summary>
    ''' The stored registration (none: demonstration mode), the configuration and its variant, the
    ''' first user, the first open company and that user's settings for it.
    ''' </summary>
    Private Sub LoadGlobalData()
        Dim lobjRegistrations As New DRADANIX.clsRegistrations
        Dim lobjConfigurations As New DRADANIX.clsConfigurations
        Dim lobjVariants As New DRADANIX.clsVariants
        Dim lobjUsers As New DRADANIX.clsUsers
        Dim lobjCompanys As New DRADANIX.clsCompanys
        Dim lobjCompany As DRADANIX.clsCompany

        ' A fresh clsGlobalData replaces any earlier one, so every current record below starts as
        ' Nothing.
        gobjGlobalData = New clsGlobalData
        ' Only the first registration is used; the Count check keeps Item(1) from being called on
        ' an empty collection.
        If gobjDRADANIX.QGoldSelectEntities("Registration", QGoldFieldSelectionEnum.AllFieldsSelected, lobjRegistrations, Nothing, QGoldSortOrderEnum.Unsorted_0) AndAlso lobjRegistrations.Count > 0 Then
            gobjGlobalData.RegistrationDetails = lobjRegistrations.Item(1)
            SetAutoEnrolmentPINIndicator(gobjGlobalData.RegistrationDetails)
        End If
        ' Derived after the lookup: no registration row, or a failed query, means demonstration
        ' mode.
        gobjGlobalData.DemoMode = gobjGlobalData.RegistrationDetails Is Nothing
        If gobjDRADANIX.QGoldSelectEntities("Configuration", QGoldFieldSelectionEnum.AllFieldsSelected, lobjConfigurations, Nothing, QGoldSortOrderEnum.Unsorted_0) AndAlso lobjConfigurations.Count > 0 Then
            gobjGlobalData.CurrentConfiguration = lobjConfigurations.Item(1)
            ' The variant is looked up only when a configuration exists, by that configuration's
            ' FKVariant, and its first returned row becomes current.
            If gobjDRADANIX.QGoldSelectEntity("Variant", gobjGlobalData.CurrentConfiguration.FKVariant, lobjVariants) Then
                gobjGlobalData.CurrentVariant = lobjVariants.Item(1)
            End If
        End If
        If gobjDRADANIX.QGoldSelectCompanies(lobjCompanys) Then
            ' The first company not marked Closed, in the order the query returns them, becomes
            ' current; if every company is closed, none is.
            For Each lobjCompany In lobjCompanys.CollectionObj
                If Not lobjCompany.Closed Then
                    gobjGlobalData.CurrentCompany = lobjCompany
                    Exit For
                End If
            Next
        End If
        If gobjDRADANIX.QGoldSelectEntities("User", QGoldFieldSelectionEnum.AllFieldsSelected, lobjUsers, Nothing, QGoldSortOrderEnum.Unsorted_0) AndAlso lobjUsers.Count > 0 Then
            gobjGlobalData.CurrentUser = lobjUsers.Item(1)
            ' Called after the company loop, because SelectUserCompany does nothing unless both a
            ' user and a company are current.
            SelectUserCompany()
        End If
    End Sub

    ''' <summary>
    ''' The current user's settings for the current company, if any.
    ''' </summary>
    Friend Shared Sub SelectUserCompany()
        ' Shared so frmMain can call it after a new company is chosen in the tree.
        Dim lobjUserCompanys As New DRADANIX.clsUserCompanys
        Dim lobjUserCompany As DRADANIX.clsUserCompany

        ' Cleared first, so settings for the previous company never stay current when the new
        ' company has none.
        gobjGlobalData.CurrentUserCompany = Nothing
        If gobjGlobalData.CurrentUser Is Nothing OrElse gobjGlobalData.CurrentCompany Is Nothing Then Exit Sub
        If gobjDRADANIX.QGoldSelectEntityByFK("UserCompany", "User", gobjGlobalData.CurrentUser.PKUser, lobjUserCompanys, "") Then
            For Each lobjUserCompany In lobjUserCompanys.CollectionObj
                ' The loop has no Exit For, so if several rows match the company, the last one
                ' returned wins.
                If lobjUserCompany.FKCompany = gobjGlobalData.CurrentCompany.PKCompany Then gobjGlobalData.CurrentUserCompany = lobjUserCompany
            Next
        End If
    End Sub

#End Region

#Region " Menu "

    ''' <summary>
    ''' The company's menus are open while a company is selected; the registration always is.
    ''' </summary>
    Public Sub EnableMenu()
        Dim lblnCompany As Boolean = gobjGlobalData IsNot Nothing AndAlso gobjGlobalData.CurrentCompany IsNot Nothing

        mnuHMRC.Enabled = lblnCompany
        mnuAEReEnrolment.Enabled = lblnCompany
        mnuPortalSettings.Enabled = lblnCompany
        mnuRegistration.Enabled = True
        mnuTaxRates.Enabled = True
    End Sub

    ''' <summary>
    ''' Shows the registration; after a registration is saved the program ends, so that it starts
    ''' again under the new licence.
    ''' </summary>
    Private Sub ShowRegistration(ByVal vblnCalledFromMainForm As Boolean)
        Dim lfrmRegistration As New frmRegistration

        lfrmRegistration.CalledFromMainForm = vblnCalledFromMainForm
        lfrmRegistration.ShowDialog(Me)
        ' The form closes only when the registration asks to end the application and was not
        ' cancelled; closing this startup form ends the program.
        If lfrmRegistration.ExitApplication And Not lfrmRegistration.CancelForm Then Me.Close()
    End Sub

    Private Sub mnuRegistration_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuRegistration.Click
        ShowRegistration(True)
    End Sub

    Private Sub mnuExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub

    Private Sub mnuFBISubmission_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFBISubmission.Click, mnuFBIQueryStatus.Click
        Dim lfrmFBILogon As New frmFBILogon

        ' One handler serves both items; QuerySubmissionStatus is True only when the status item
        ' raised the click.
        lfrmFBILogon.QuerySubmissionStatus = sender Is mnuFBIQueryStatus
        lfrmFBILogon.ShowDialog(Me)
    End Sub

    Private Sub mnuHMRCIntermediaryReport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuHMRCIntermediaryReport.Click
        ' Each menu dialog is a new instance shown modally with this window as owner, so the main
        ' window is blocked until it closes.
        Dim lfrmReport As New frmHMRCIntermediaryReport

        lfrmReport.ShowDialog(Me)
    End Sub

    Private Sub mnuAEReEnrolment_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuAEReEnrolment.Click
        Dim lfrmAEReEnrolment As New frmAEReEnrolment

        lfrmAEReEnrolment.ShowDialog(Me)
    End Sub

    Private Sub mnuPortalSettings_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuPortalSettings.Click
        Dim lfrmPortalSettings As New frmPortalSettings

        lfrmPortalSettings.ShowDialog(Me)
    End Sub

    Private Sub mnuTaxRates_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuTaxRates.Click
        Dim lfrmTaxRates As New frmTaxRates

        lfrmTaxRates.ShowDialog(Me)
    End Sub

#End Region

End Class
