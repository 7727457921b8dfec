Imports DRADANIX.clsEnum.enmMessageType
Imports CALDATIX.clsEnum.enmMessageType

Public Class frmHMRCIntermediaryReport

#Region " Module Level Attributes "
    'BLL business message collection.
    Private mlsBLLMessage As New List(Of CALDATIX.clsBLLMessage)

    'form load error and check count attributes.
    Private mobjNotification As LORVAFEN.clsNotificationPanel

#End Region

#Region " Module Level Methods "

#Region "general methods"
#Region " Initialise "

    ''' <summary>
    ''' Applies the form design, sets up the grid and a hidden notification panel, fills the grid,
    ''' then attaches the dirty handler. Always returns True, because exceptions are shown here and
    ''' not passed to the caller.
    ''' </summary>
    Private Function Initialise()

        'initialise return parameter.
        Dim lblnCorrect As Boolean = True

        'create form design object.
        Dim lobjDesign As New LORVAFEN.Design.clsDesign

        'create dirty handler.
        Dim lobjDirtyHandler As New LORVAFEN.clsDirtyHandler(Me.pnlFooter)

        Try

            'set this forms design.
            lobjDesign.SetFormDesign(Me)

            'ability to collapse main data grid.
            dgv.ScrollBars = ScrollBars.Both

            'ability to multi select columns.
            dgv.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            dgv.MultiSelect = True

            'initialise notification panel & hide.
            mobjNotification = New LORVAFEN.clsNotificationPanel(pnlNotification, lblNotificationDescription, lnkNotificationDetails, lnkNotificationClose, Me)
            ' The panel stays hidden until the first Show call from Export.
            pnlNotification.Visible = False

            'set form icon.
            DisplayFormIcon(Me)

            'populate controls and forms.
            Populate()

            'initialise dirty attribute.
            lobjDirtyHandler.SetDirtyHandler(Me)

        Catch lobjException As Exception
            gobjMessage.DisplayExceptionError(lobjException)
        End Try

        Return lblnCorrect

    End Function

#End Region
#End Region

#End Region

#Region " Populate "

    Private Function Populate()

        'initialise return parameter.
        Dim lblnCorrect As Boolean = True

        Try

            'populate  dgv. 
            PopulateDGV()

        Catch lobjException As Exception
            gobjMessage.DisplayExceptionError(lobjException)
        End Try


        Return lblnCorrect

    End Function

    Private Function PopulateDGV()

        Dim lblnCorrect As Boolean = True

        Dim lobjclsDataGridViewPopulate As New LORVAFEN.clsDataGridView

        Dim lobjFilters As New BELNETIX.clsDALCompanyFilters

        Dim lobjCompany As New CALDATIX.clsCompany

        Dim ldtbCompanies As New BELNETIX.dstCompanyKeyFields.vwCompanyKeyFieldsDataTable


        Try

            'Populate company grid.
            lobjCompany.GetCompanyRowsForKeyFields(ldtbCompanies, BELNETIX.clsEnum.enmCompanyKeyFieldsOrder.CompanyName_Asc)


            lobjclsDataGridViewPopulate.dgvControl = Me.dgv
            ' dgvControl has to be set before this call, since the helper is passed in as its own
            ' first argument.
            lobjclsDataGridViewPopulate.PopulateCompanyKeyFields(lobjclsDataGridViewPopulate, ldtbCompanies)

        Catch lobjException As Exception
            gobjMessage.DisplayExceptionError(lobjException)
        End Try

        Return lblnCorrect

    End Function

#End Region

#Region " Export "

    ''' <summary>
    ''' Validates, fetches report rows for the selected companies and date range, and writes them to
    ''' the CSV file. Every outcome is reported in the notification panel, and the return value is
    ''' always True.
    ''' </summary>
    Private Function Export()

        'initialise return parameter.
        Dim lblnCorrect As Boolean = True

        Dim ldtmFromDate As Date
        Dim ldtmToDate As Date

        Dim lintCompanyCount As Integer = 0

        Dim lobjEmployee As New CALDATIX.clsEmployee

        Dim ldtbReportData As New BELNETIX.dstxHMRCIntermediaryReport.spxSelectHMRCIntermediaryReportDataTable

        Dim lstrPKCompanies As String = ""
        Dim lstrFilename As String = ""

        Dim lobjExport As New CALDATIX.clsExport

        Try

            'reset error collection.
            mlsBLLMessage = New List(Of CALDATIX.clsBLLMessage)

            'check that at least one company has been selected.
            lintCompanyCount = CompaniesToExportCount(lstrPKCompanies)

            'validate form prior to export.
            If ValidateForm(lintCompanyCount) Then

                'if all companies have been selected then export all companies.
                If lintCompanyCount = dgv.Rows.Count Then
                    ' When every grid row is ticked, an empty key list is passed instead of
                    ' listing each company.
                    lstrPKCompanies = ""
                End If

                'get date range.
                ldtmFromDate = CDate(mecPayDateFrom.Text)
                ldtmToDate = CDate(mecPayDateTo.Text)

                'get report data.
                lobjEmployee.GetHMRCIntermediaryReport(lstrPKCompanies, ldtmFromDate, ldtmToDate, ldtbReportData)

                'call method to export to csv file.
                If lobjExport.ExportToCSV(ldtbReportData, txtExportFile.Text, mlsBLLMessage) = True Then
                    ' The message list is passed on success as well, so any messages ExportToCSV
                    ' added are still shown.
                    mobjNotification.Show("Successfully exported file.", mlsBLLMessage)
                Else
                    mobjNotification.Show("An error has occured during the export process.", mlsBLLMessage)
                End If

            Else
                ' mlsBLLMessage now holds every validation error collected by ValidateForm.
                mobjNotification.Show("An error has occured during the export process.", mlsBLLMessage)
            End If

        Catch lobjException As Exception
            gobjMessage.DisplayExceptionError(lobjException)
        End Try


        Return lblnCorrect

    End Function
    ''' <summary>
    ''' Counts rows by the colSelect cell, not by highlighted rows, and returns the keys ByRef. For
    ''' example, ticked keys 3 and 7 give "3,7," with a trailing comma, and the count is 2.
    ''' </summary>
    Private Function CompaniesToExportCount(ByRef rstrPKCompanies As String) As Integer
        Dim lblnCorrect As Boolean = True
        Dim lobjRow As DataGridViewRow
        Dim lintCount As Integer = 0
        Dim lstrPKCompanies As String = ""

        Try

            'Loops through the selected rows to find the companies that have been selected/checked.

            For Each lobjRow In dgv.Rows

                'get company for current row.
                If lobjRow.Cells("colSelect").Value IsNot Nothing AndAlso CBool(lobjRow.Cells("colSelect").Value) Then
                    ' A row counts whenever its colSelect cell is ticked. If a selected row
                    ' has no key, the exception is shown and the keys and count gathered so far
                    ' are still returned.
                    lstrPKCompanies = lstrPKCompanies & lobjRow.Cells("lngPKCompany").Value.ToString & ","
                    lintCount = lintCount + 1
                End If
            Next

        Catch lobjException As Exception
            gobjMessage.DisplayExceptionError(lobjException)
        End Try

        'pass back comma dilemated companies string.
        rstrPKCompanies = lstrPKCompanies

        Return lintCount

    End Function

#End Region

#Region " Validate "

    ''' <summary>
    ''' Every check runs, even after an earlier one fails, so all errors are added to mlsBLLMessage
    ''' and shown together. The caller must reset the list beforehand.
    ''' </summary>
    Private Function ValidateForm(ByVal vintCompaniesToExportCount As Integer) As Boolean

        Dim lblnCorrect As Boolean = True
        Dim lclsTypeCount As New List(Of CALDATIX.clsBLLMessage)
        Dim lblnFromDateValid As Boolean = False
        Dim lblnToDateValid As Boolean = False

        Try

            'Check atleast one company selected
            If vintCompaniesToExportCount = 0 Then
                Me.mlsBLLMessage.Add(New CALDATIX.clsBLLMessage("Export error", "", "No companies have been selected for export", CALDATIX.clsEnum.enmMessageType.Err))
                lblnCorrect = False
            End If

            'check from pay date is provided. 
            If mecPayDateFrom.Text.Trim = "/  /" Then
                ' An empty mask trims to "/  /". A partly typed date passes this check and is
                ' rejected by IsDateTime instead.
                mlsBLLMessage.Add(New CALDATIX.clsBLLMessage("Export error", "", "From Date must be specified", CALDATIX.clsEnum.enmMessageType.Err))
                lblnCorrect = False
            Else
                'ensure that it is a valid date
                If DraleRix.Generic.clsDate.IsDateTime(mecPayDateFrom.Text) = False Then
                    mlsBLLMessage.Add(New CALDATIX.clsBLLMessage("Export error", "", "From Date is an invalid date", CALDATIX.clsEnum.enmMessageType.Err))
                    lblnCorrect = False
                Else
                    'check date falls within current tax year set in database
                    If DraleRix.Generic.clsDate.IsDateWithinCurrentTaxYear(CDate(mecPayDateFrom.Text)) = False Then
                        mlsBLLMessage.Add(New CALDATIX.clsBLLMessage("Export error", "", "From Date must be within the current tax year", CALDATIX.clsEnum.enmMessageType.Err))
                        lblnCorrect = False
                    Else
                        lblnFromDateValid = True
                    End If
                End If
            End If

            'check to pay date is provided.
            If mecPayDateTo.Text.Trim = "/  /" Then
                mlsBLLMessage.Add(New CALDATIX.clsBLLMessage("Export error", "", "To Date must be specified", CALDATIX.clsEnum.enmMessageType.Err))
                lblnCorrect = False
            Else
                'ensure that it is a valid date
                If DraleRix.Generic.clsDate.IsDateTime(mecPayDateTo.Text) = False Then
                    mlsBLLMessage.Add(New CALDATIX.clsBLLMessage("Export error", "", "To Date is an invalid date", CALDATIX.clsEnum.enmMessageType.Err))
                    lblnCorrect = False
                Else
                    'check date falls within current tax year set in database
                    If DraleRix.Generic.clsDate.IsDateWithinCurrentTaxYear(CDate(mecPayDateTo.Text)) = False Then
                        mlsBLLMessage.Add(New CALDATIX.clsBLLMessage("Export error", "", "To Date must be within the current tax year", CALDATIX.clsEnum.enmMessageType.Err))
                        lblnCorrect = False
                    Else
                        lblnToDateValid = True
                    End If
                End If
            End If

            'check from date is not after to date.
            If lblnFromDateValid And lblnToDateValid Then
                ' The dates are compared only when both passed every check, so CDate is never
                ' called here on text that failed validation.
                If CDate(mecPayDateFrom.Text) > CDate(mecPayDateTo.Text) Then
                    mlsBLLMessage.Add(New CALDATIX.clsBLLMessage("Export error", "", "The To Date must be the same or later than the From date", CALDATIX.clsEnum.enmMessageType.Err))
                    lblnCorrect = False
                End If
            End If

            'check export file is specified.
            If txtExportFile.Text.Trim = "" Then
                mlsBLLMessage.Add(New CALDATIX.clsBLLMessage("Export error", "", "An export file must be specified", CALDATIX.clsEnum.enmMessageType.Err))
                lblnCorrect = False

            End If

        Catch lobjException As Exception
            gobjMessage.DisplayExceptionError(lobjException)
            lblnCorrect = False
        End Try


        Return lblnCorrect

    End Function

#End Region

#Region " File "

    Private Function GetExportFilename() As String

        'set return parameter.
        Dim lstrFilename As String = ""

        'create common dialog.
        Dim lobjBrowseFile As New SaveFileDialog

        Try
            'set common dialog messaging.
            With lobjBrowseFile
                .Title = "Specify export file"
                ' An empty InitialDirectory leaves the starting folder to the dialog.
                .InitialDirectory = ""
                .Filter = "CSV|*.csv"
                .DefaultExt = ".csv"

                ' Any result other than OK, including Cancel, returns an empty string.
                If .ShowDialog = DialogResult.OK Then
                    lstrFilename = .FileName
                End If
            End With

        Catch lobjException As Exception
            gobjMessage.DisplayExceptionError(lobjException)
        End Try

        'pass back file and path.
        Return lstrFilename

    End Function

#End Region

#Region " Form Controls "

#Region " Form  "

    Private Sub frmHMRCIntermediaryReport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Try
            Initialise()

        Catch lobjException As Exception
            gobjMessage.DisplayExceptionError(lobjException)
        End Try

    End Sub
#End Region

#Region " Buttons "

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click

        Try
            Me.Close()

        Catch lobjException As Exception
            gobjMessage.DisplayExceptionError(lobjException)
        End Try

    End Sub

    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click

        Try
            Export()

        Catch lobjException As Exception
            gobjMessage.DisplayExceptionError(lobjException)
        End Try

    End Sub

    Private Sub btnSelectFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectFile.Click

        Try
            ' Cancelling the dialog returns "", which leaves any path already in the box.
            Dim lstrFilename As String = GetExportFilename()
            If lstrFilename <> "" Then txtExportFile.Text = lstrFilename

        Catch lobjException As Exception
            gobjMessage.DisplayExceptionError(lobjException)
        End Try

    End Sub

#End Region

#End Region

End Class
