Imports System.Windows.Forms

''' <summary>
''' The main window of the Year End Migration Utility: it lists the source companies of the chosen
''' section, takes the pay frequency to migrate and the tax-code uplifts, and on Migrate copies the
''' system-wide and work-management records and then the chosen companies into the target, writing
''' the log as it goes.
''' </summary>
Partial Class frmMain

    Private Const mstr_MODULE_NAME As String = "frmMain"
    Private Const mlngALL_SECTIONS As Long = 999999

    ' The companies in the list, in its order: ProcessCompanies takes list position n as item n.
    Private mcolCompanys As RALNOVEL.clsCompanys
    ' The section keys behind the section list, "All sections" first.
    Private mcolSectionKeys As New List(Of Long)
    Private msngStartTime As Single
    Private mblnLoading As Boolean

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        Dim lobjSection As RALNOVEL.clsSection

        On Error GoTo PROC_ERR

        mblnLoading = True
        cboPayFrequency.SelectedIndex = 0
        cboSection.Items.Add("All sections")
        mcolSectionKeys.Add(mlngALL_SECTIONS)

        cboSection.SelectedIndex = 0

        ' Without a source connection the list stays empty until another source folder is given.
        If OpenSourceConnection() Then
            SelectSourceSectionRecords()
            For Each lobjSection In gobjGlobalData.SourceSections.CollectionObj
                cboSection.Items.Add(lobjSection.Description)
                mcolSectionKeys.Add(lobjSection.PKSection)
            Next
            mblnLoading = False
            ListCompanies()
        End If

        mblnLoading = False

        Exit Sub

PROC_ERR:
        mblnLoading = False
        DisplayErrorMessage(Err)

    End Sub

    ''' <summary>
    ''' Lists the source companies of the chosen section: those not yet migrated, or all of them
    ''' with List all. The demonstration company is never listed.
    ''' </summary>
    Private Sub ListCompanies()

        Dim lcolAllCompanys As New RALNOVEL.clsCompanys
        Dim lcolConfigurations As New RALNOVEL.clsConfigurations
        Dim lobjCompany As RALNOVEL.clsCompany
        Dim llngSection As Long
        Dim lblnClientCodeSet As Boolean

        On Error GoTo PROC_ERR

        If mblnLoading Then Exit Sub

        llngSection = mcolSectionKeys(Math.Max(cboSection.SelectedIndex, 0))
        mcolCompanys = New RALNOVEL.clsCompanys
        lstCompanies.Items.Clear()

        If SelectSourceCompanyRecords(lcolAllCompanys) Then
            If gobjQTACBLSource.QGoldSelectEntities("Configuration", RALNOVEL.clsQTACBL.QGoldFieldSelectionEnum.qgFieldsAll, lcolConfigurations) Then
                lblnClientCodeSet = lcolConfigurations.Item(1).ClientCodeSet
            End If
            For Each lobjCompany In lcolAllCompanys.CollectionObj
                If (lobjCompany.FKSection = llngSection Or llngSection = mlngALL_SECTIONS) _
                    And (chkListAll.Checked Or lobjCompany.MigrationToNextTaxYear = 0) _
                    And CompanyLabel(lobjCompany, lblnClientCodeSet) <> "XXXXXXXXXXXXXXXXXXXX" Then
                    mcolCompanys.CollectionObj.Add(lobjCompany)
                End If
            Next
            If mcolCompanys.Count > 0 Then
                PopulateCompanyListBox(lstCompanies, mcolCompanys, chkListAll.Checked, llngSection)
            End If
        End If

        lblCompanyTotalQty.Text = CStr(lstCompanies.Items.Count)
        lblCompanySelectionQty.Text = CStr(lstCompanies.SelectedItems.Count)

        Exit Sub

PROC_ERR:
        DisplayErrorMessage(Err)

    End Sub

    ''' <summary>
    ''' The label PopulateCompanyListBox gives a company, before any migrated mark.
    ''' </summary>
    Private Function CompanyLabel(ByVal vobjCompany As RALNOVEL.clsCompany, ByVal vblnClientCodeSet As Boolean) As String

        If Len(vobjCompany.ClientNumber) = 0 Then
            CompanyLabel = vobjCompany.CompanyName
        ElseIf vblnClientCodeSet Then
            CompanyLabel = vobjCompany.ClientNumber
        Else
            CompanyLabel = vobjCompany.ClientNumber & " - " & vobjCompany.CompanyName
        End If

    End Function

    Private Sub cboSection_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboSection.SelectedIndexChanged
        ListCompanies()
    End Sub

    Private Sub chkListAll_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkListAll.CheckedChanged
        ListCompanies()
    End Sub

    Private Sub lstCompanies_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lstCompanies.SelectedIndexChanged
        lblCompanySelectionQty.Text = CStr(lstCompanies.SelectedItems.Count)
    End Sub

    Private Sub txtSourceFolder_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtSourceFolder.Leave

        If TerminatePath(txtSourceFolder.Text) <> TerminatePath(gobjGlobalData.SourceFolder) Then
            gobjGlobalData.SourceFolder = txtSourceFolder.Text
            If OpenSourceConnection() Then ListCompanies()
        End If

    End Sub

    ''' <summary>
    ''' Shows how many companies and employees have been taken so far, and the time since Migrate.
    ''' </summary>
    Public Sub DisplayProgress()

        With gobjGlobalData
            lblProgress.Text = "Companies: " & .CompanyCount & "    Employees: " & .EmployeeCount & _
                "    Elapsed: " & HourMinSec(Microsoft.VisualBasic.DateAndTime.Timer - msngStartTime)
        End With
        lblProgress.Refresh()

    End Sub

    Private Sub cmdMigrate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdMigrate.Click

        Dim lstrFilesNotFoundMsg As String = ""

        If lstCompanies.SelectedItems.Count = 0 Then
            MsgBox("Select the companies to migrate.", MsgBoxStyle.Information, gobjGlobalData.ApplicationTitle)
            Exit Sub
        End If

        If Not CheckFiles(lstrFilesNotFoundMsg) Then
            MsgBox(lstrFilesNotFoundMsg, MsgBoxStyle.Exclamation, gobjGlobalData.ApplicationTitle)
            Exit Sub
        End If

        Cursor = Cursors.WaitCursor
        cmdMigrate.Enabled = False
        Migrate()
        cmdMigrate.Enabled = True
        Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Migrates the chosen companies for the chosen pay frequency. The look-up collections of both
    ''' databases are loaded first; then come the records every company refers to (registration,
    ''' configuration, users, look-ups, printers, pension exports), the work-management tables
    ''' (credentials before the accounts that refer to them, accounts before bureaus and account
    ''' databases) and last the companies. The log file records each step.
    ''' </summary>
    Public Function Migrate() As Boolean

        Const mstrFUNCTION_NAME As String = "Migrate"

        Dim lstrVariantName As String = ""
        Dim lblnRTIEnabled As Boolean
        Dim lblnCancelled As Boolean
        Dim lblnAddUserPrinterReport As Boolean
        Dim lintTargetPKLUTaxYear As Integer
        Dim lintTargetPKSection As Integer
        Dim lcolSourceVariants As New RALNOVEL.clsVariants
        Dim lcolTargetVariants As New DRADANIX.clsVariants
        Dim lcolSourcePrinters As New RALNOVEL.clsPrinters
        Dim lcolTargetPrinters As New DRADANIX.clsPrinters
        Dim lcolSourceReports As New RALNOVEL.clsReports
        Dim lcolSourcePensionExportDetails As New RALNOVEL.clsPensionExportDetails
        Dim lobjSection As RALNOVEL.clsSection
        Dim lcolCompanys As RALNOVEL.clsCompanys
        Dim lobjCompany As RALNOVEL.clsCompany
        Dim lstrError As String

        On Error GoTo PROC_ERR

        msngStartTime = Microsoft.VisualBasic.DateAndTime.Timer

        With gobjGlobalData
            .UpliftTaxCodes = chkUpliftTaxCodes.Checked
            .TaxCodeUplifts = New Collection
            .TaxCodeUplifts.Add(CInt(Val(txtUpliftL.Text)))
            .TaxCodeUplifts.Add(CInt(Val(txtUpliftM.Text)))
            .TaxCodeUplifts.Add(CInt(Val(txtUpliftN.Text)))
            .TaxCodeUplifts.Add(CInt(Val(txtUpliftOther.Text)))
        End With

        WriteLogFileHeader()

        ' The look-up collections of both sides.
        SelectTargetLookupRecords()
        SelectTargetSectionRecords()
        SelectTargetReportRecords()
        SelectTargetContactRecords()
        SelectTargetBankAccounts()
        SelectTargetFBIRegistrationRecords()
        SelectTargetCustomerRecords()
        SelectTargetBillingRateRecords()
        SelectTargetBeneficiaryRecords()
        SelectTargetPensionExportRecords()
        SelectTargetPensionExportFieldRecords()
        SelectTargetPensionExportGroupRecords()
        SelectTargetLUActivityRecords()
        IdentifyLUTaxYearRecord(MakeTaxYearString(qgTaxYearEnum.qgTaxYear1617), lintTargetPKLUTaxYear)
        SelectTargetCompanyMonths(lintTargetPKLUTaxYear)
        SelectTargetCompanyWeeks(lintTargetPKLUTaxYear)
        SelectSourceLookupRecords()

        ' The records that every company refers to.
        ProcessRegistration(lstrVariantName)
        gobjQTACBLSource.QGoldSelectEntities("Variant", RALNOVEL.clsQTACBL.QGoldFieldSelectionEnum.qgFieldsAll, lcolSourceVariants)
        SelectTargetVariantRecords(lcolTargetVariants)
        ProcessConfiguration(lcolSourceVariants, lcolTargetVariants, lstrVariantName, lblnRTIEnabled)
        ProcessErrorLog()
        ProcessAudit()
        ProcessDefaultUserManagement()
        ProcessFBIRegistration()
        ProcessDefaultCompany()
        ProcessLUTitles()
        ProcessLUVPDBNames()
        ProcessUsers()
        gobjQTACBLSource.QGoldSelectEntities("Printer", RALNOVEL.clsQTACBL.QGoldFieldSelectionEnum.qgFieldsAll, lcolSourcePrinters)
        SelectSourceReportRecords(lcolSourceReports)
        ProcessPrinters(lcolTargetPrinters, lblnAddUserPrinterReport)
        ProcessUserReportPrinter(lcolSourcePrinters, lcolTargetPrinters, lcolSourceReports, gobjGlobalData.TargetReports, lblnAddUserPrinterReport)
        ProcessPrinterReports(lcolSourcePrinters, lcolTargetPrinters, lcolSourceReports, gobjGlobalData.TargetReports)
        ProcessPensionExport(gobjGlobalData.SourcePensionExports)
        SelectTargetPensionExportRecords()
        gobjQTACBLSource.QGoldSelectEntities("PensionExportDetail", RALNOVEL.clsQTACBL.QGoldFieldSelectionEnum.qgFieldsAll, lcolSourcePensionExportDetails)
        ProcessPensionExportDetail(lcolSourcePensionExportDetails)
        BuildCompanyIndex()

        ' The work-management tables.
        ProcessCredential()
        ProcessAccount()
        ProcessBureau()
        ProcessAccountDB()
        ProcessResourceSchedule()
        ProcessPlannedResource()
        For Each lobjSection In gobjGlobalData.SourceSections.CollectionObj
            If IdentifyTargetSectionPK(lobjSection.PKSection, gobjGlobalData.SourceSections, gobjGlobalData.TargetSections, lintTargetPKSection) Then
                ProcessSectionActivity(lobjSection.PKSection, lintTargetPKSection)
            End If
        Next

        ' The chosen companies, read afresh in the list's order, so that a second run sees what an
        ' earlier one recorded on them.
        lcolCompanys = New RALNOVEL.clsCompanys
        For Each lobjCompany In mcolCompanys.CollectionObj
            SelectSourceCompany(lobjCompany.PKCompany, lobjCompany)
            lcolCompanys.CollectionObj.Add(lobjCompany)
        Next
        mcolCompanys = lcolCompanys
        Migrate = ProcessCompanies(mcolCompanys, lblnCancelled, CStr(cboPayFrequency.SelectedItem), lblnRTIEnabled)

        DisplayProgress()
        WriteLogFileFooter()
        If Not gobjGlobalData.ProblemsFileTextStream Is Nothing Then
            WriteCommentsFileFooter()
        End If

        Exit Function

PROC_ERR:
        If UCase$(Err.Source) = UCase$(gobjGlobalData.ApplicationTitle) Then
            Err.Source = mstr_MODULE_NAME & "." & mstrFUNCTION_NAME
        End If
        lstrError = Err.Description
        DisplayErrorMessage(Err)
        WriteToFile("Migration stopped", False, lstrError)

    End Function

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdClose.Click

        On Error Resume Next

        CloseSourceConnection()
        CloseTargetConnection()
        Me.Close()

    End Sub

End Class
