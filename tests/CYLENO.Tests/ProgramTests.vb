Imports System.IO
Imports CYLENO

''' <summary>
''' The payroll program's jobs, driven through its own forms on the stand-in's database: the start,
''' the registration, the HMRC submission choice, the AE re-enrolment date, the HMRC intermediary
''' report, the portal settings and the tax-rate view.
''' </summary>
<Collection("stand-in")>
Public Class ProgramTests

    Private ReadOnly mobjDb As StandInFixture

    ''' <summary>
    ''' xUnit passes in the one collection fixture. Tests of one collection run one at a time, which
    ''' the shared database and the program's global objects depend on.
    ''' </summary>
    Public Sub New(ByVal vobjDb As StandInFixture)
        mobjDb = vobjDb
    End Sub

    <Fact>
    Public Sub TheStartOpensTheMainWindowWithTheTaxYearAndTheCompanyTreeInDemonstrationMode()
        ' UseCompany is not called here because the main window, once shown, sets up the globals
        ' itself.
        mobjDb.NewCompany("Start Co")
        ' The watcher closes frmRegistration as soon as it is visible, which acts as a cancel of
        ' the registration the program offers at start-up.
        Using lobjWatcher As New DialogWatcher("frmRegistration")
            Dim lfrmMDI As New frmMDI

            lfrmMDI.Show()
            ' 1500 ms is longer than the other tests wait, giving the main window, its child
            ' window and the offered registration time to open and be closed.
            DialogWatcher.Pump(1500)

            Assert.Equal("2016-2017", lfrmMDI.cboTaxYear.Text)
            ' OpenForms is looked up by name; if frmMain never opened, the cast gives Nothing and
            ' the next line fails.
            Dim lfrmMain = CType(Application.OpenForms("frmMain"), frmMain)
            Assert.Contains("Start Co", lfrmMain.tvwCompanies.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
            Assert.True(gobjGlobalData.DemoMode)
            ' With no stored registration the registration is offered; cancelled, the program runs on.
            Assert.Equal({"frmRegistration"}, lobjWatcher.FormsOpened.ToArray())
            Assert.Equal("9995", gobjGlobalData.RegistrationDetails.RegistrationPINGroup3)
            Assert.True(lfrmMDI.mnuHMRC.Enabled)
            lfrmMDI.Close()
        End Using
    End Sub

    <Fact>
    Public Sub ARegistrationPinIsRefusedAndABlankNameIsRefusedOnRegister()
        ' UseCompany gives the form the global objects it reads, for a company that has just been
        ' made.
        mobjDb.UseCompany(mobjDb.NewCompany("Registration Co"))
        ' The watcher names no forms, so it only answers message boxes, each with the default OK.
        Using lobjWatcher As New DialogWatcher(), lfrmRegistration As New frmRegistration
            lfrmRegistration.Show()
            ' The four PIN boxes form a control array indexed from 0, and each gets the matching
            ' element of the literal array.
            For lintBox As Short = 0 To 3
                lfrmRegistration.txtRegistrationPin(lintBox).Text = {"1234", "5678", "7010", "0012"}(lintBox)
            Next
            lfrmRegistration.cmdCheck.PerformClick()
            DialogWatcher.Pump()
            Assert.StartsWith("Warning : PIN number is invalid", lobjWatcher.Messages.Single())
            Assert.False(lfrmRegistration.cmdRegister.Enabled)

            ' The refused PIN leaves Register disabled, so it is enabled by hand to reach the
            ' blank-name check behind it.
            lfrmRegistration.cmdRegister.Enabled = True
            lfrmRegistration.cmdRegister.PerformClick()
            DialogWatcher.Pump()
            Assert.Equal("Registration name cannot be left blank", lobjWatcher.Messages.Last())
            ' A count of zero shows that neither the refused PIN nor the blank name stored a
            ' registration row.
            Assert.Equal(0, CInt(mobjDb.Scalar("SELECT COUNT(*) FROM tblRegistration")))
            Assert.True(gobjGlobalData.DemoMode)
        End Using
    End Sub

    <Fact>
    Public Sub EPSChosenForACompanyOpensTheEPSFormAndTheRTILogRulesHoldTheOthersBack()
        Dim llngPKCompany = mobjDb.NewCompany("RTI Co")
        ' Exec adds SCOPE_IDENTITY to an INSERT, but the new log key is not needed here; @p0 binds
        ' the company key.
        mobjDb.Exec("INSERT INTO tblRTILog (lngFKCompany, strRTIMessageType, strStatus, lngEndPeriod) VALUES (@p0, 'EAS', 'P', 1)", llngPKCompany)
        mobjDb.Exec("INSERT INTO tblRTILog (lngFKCompany, strRTIMessageType, strStatus, lngEndPeriod) VALUES (@p0, 'EYU', 'S', 12)", llngPKCompany)
        mobjDb.UseCompany(llngPKCompany)
        ' frmEPSSelection is closed by the watcher as soon as it opens, so choosing EPS and
        ' pressing OK runs through without blocking.
        Using lobjWatcher As New DialogWatcher("frmEPSSelection"), lfrmFBILogon As New frmFBILogon
            lfrmFBILogon.Show()
            DialogWatcher.Pump()

            Assert.True(lfrmFBILogon.fraRTIType.Visible)
            ' A pending EAS and a sent period-12 EYU are in the log; FPS is past its cut-off of
            ' 20 April 2017.
            Assert.False(lfrmFBILogon.optRTIEAS.Enabled)
            Assert.True(lfrmFBILogon.cmdQueryEASSubmissionStatus.Visible)
            Assert.False(lfrmFBILogon.optRTIEYU.Enabled)
            Assert.False(lfrmFBILogon.optRTIFPS.Enabled)
            Assert.True(lfrmFBILogon.optRTIEPS.Enabled)

            lfrmFBILogon.optRTIEPS.Checked = True
            lfrmFBILogon.cmdOK.PerformClick()
            DialogWatcher.Pump()
            Assert.Equal(qgFBIType.qgFBI_RTI_EPS, gobjGlobalData.FBIType)
            ' "GATEWAY" is the strSenderId that NewCompany writes for every company.
            Assert.Equal("GATEWAY", gobjGlobalData.SenderID)
            Assert.Equal({"frmEPSSelection"}, lobjWatcher.FormsOpened.ToArray())
            Assert.Empty(lobjWatcher.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub ABulkEYUOfACompanyNotYetOnboardedIsForTheProgramsTaxYear()
        mobjDb.UseCompany(mobjDb.NewCompany("EYU Co"))
        ' Answer Yes accepts the confirmation question, so the EYU job continues past it.
        Using lobjWatcher As New DialogWatcher() With {.Answer = DialogResult.Yes}, lfrmFBILogon As New frmFBILogon
            lfrmFBILogon.Show()
            DialogWatcher.Pump()

            lfrmFBILogon.optRTIEYU.Checked = True
            lfrmFBILogon.cmdOK.PerformClick()
            DialogWatcher.Pump()
            ' Only the opening question is checked, so First is used rather than Single.
            Assert.Equal("An EYU will be created for each employee containing their YTD figures - OK?", lobjWatcher.Messages.First())
            Assert.Equal("2016-2017", gobjGlobalData.EYUTaxYear)
        End Using
    End Sub

    <Fact>
    Public Sub ACompanyOf250EmployeesNotYetOnboardedIsOfferedTheEASOnly()
        Dim llngPKCompany = mobjDb.NewCompany("Large Co")
        ' All 250 employees share staff number '1'; only how many there are matters to the
        ' assertions below.
        For lintEmployee = 1 To 250
            mobjDb.NewEmployee(llngPKCompany, "Worker" & lintEmployee)
        Next
        mobjDb.UseCompany(llngPKCompany)
        Using lobjWatcher As New DialogWatcher(), lfrmFBILogon As New frmFBILogon
            lfrmFBILogon.Show()
            DialogWatcher.Pump()

            Assert.True(lfrmFBILogon.optRTIEAS.Enabled)
            Assert.True(lfrmFBILogon.optRTIEAS.Checked)
            Assert.False(lfrmFBILogon.optRTIFPS.Enabled)
            Assert.False(lfrmFBILogon.optRTIEPS.Enabled)
            Assert.Empty(lobjWatcher.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub TheReEnrolmentCalendarBoldsThePayReferencePeriodStartsRefusesADateUpToTheLatestPayPeriodAndSavesOne()
        ' Tracing the existing comment: the anniversary of 15 June 2017, moved two months back and
        ' less a day, gives 14 April; moved three months on and less a day, it gives 14 September.
        Dim llngPKCompany = mobjDb.NewCompany("AE Co", #6/15/2017#)
        ' NewPay records the month-12 pay as closed and dated 31 March 2017, which becomes the
        ' latest employee pay date.
        mobjDb.NewPay(mobjDb.NewEmployee(llngPKCompany, "Paid"), 12, #3/31/2017#, 1000)
        ' Tax month 12 of this company runs from 6 March to 5 April 2017, paid on 31 March; dates
        ' are yyyymmdd strings so SQL Server reads them the same under any language setting.
        mobjDb.Exec("INSERT INTO tblCompanyMonth (lngFKCompany, lngMonthNumber, dtmMonthStartDate, dtmMonthEndDate, dtmPayDate) VALUES (@p0, 12, '20170306', '20170405', '20170331')", llngPKCompany)
        mobjDb.UseCompany(llngPKCompany)
        Using lobjWatcher As New DialogWatcher(), lfrmAE As New frmAEReEnrolment
            lfrmAE.Show()
            DialogWatcher.Pump()
            ' The form keeps its calendar only in its control collection, so it is found by type;
            ' Single fails if there is not exactly one.
            Dim lobjCalendar = lfrmAE.Controls.OfType(Of LORVAFEN.clsCalendar)().Single()

            ' Two months before to three months after the anniversary, less a day.
            Assert.Equal(#4/14/2017#, lobjCalendar.dtmStartDate)
            Assert.Equal(#9/14/2017#, lobjCalendar.dtmEndDate)
            ' The pay reference periods run on a month at a time from month 12, paid on the 31st.
            Assert.Equal({#9/1/2017#, #8/1/2017#, #7/1/2017#, #6/1/2017#, #5/1/2017#}, lobjCalendar.BoldedDates)

            ' Tax month 12 ends on 5 April 2017.
            lobjCalendar.SelectionStart = #4/5/2017#
            ' Setting SelectionStart raises the calendar's change handling, which shows a message
            ' box; Pump lets the watcher's timer tick so that it records the box and answers it.
            DialogWatcher.Pump()
            Assert.Equal("Selected date must be after latest employee pay date.", lobjWatcher.Messages.Single())

            ' SetDate only changes the selection. DateSelected is raised only for a selection made
            ' with mouse or keyboard, so the protected OnDateSelected is invoked by reflection on
            ' the MonthCalendar base type.
            lobjCalendar.SetDate(#7/1/2017#)
            GetType(MonthCalendar).GetMethod("OnDateSelected", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lobjCalendar, {New DateRangeEventArgs(#7/1/2017#, #7/1/2017#)})
            Assert.True(Find(Of Button)(lfrmAE, "btnSave").Enabled)
            Find(Of Button)(lfrmAE, "btnSave").PerformClick()

            ' The chosen date is read back from tblCompany to prove Save wrote it.
            Assert.Equal(#7/1/2017#, CDate(mobjDb.Scalar("SELECT dtmReEnrolmentDate FROM tblCompany WHERE lngPKCompany = @p0", llngPKCompany)))
            ' The next three-year anniversary is the saved date plus three years: 1 July 2017
            ' becomes 1 July 2020.
            Assert.Equal(#7/1/2020#, CDate(mobjDb.Scalar("SELECT dtmNextThreeYearAnniversary FROM tblCompany WHERE lngPKCompany = @p0", llngPKCompany)))
        End Using
    End Sub

    <Fact>
    Public Sub OnceAnEmployeeIsReEnrolledTheDateIsLocked()
        Dim llngPKCompany = mobjDb.NewCompany("Re-enrolled Co", #6/15/2017#)
        ' The new employee's key binds @p0; the history row dated 1 June 2017 is what the form
        ' must treat as a completed re-enrolment.
        mobjDb.Exec("INSERT INTO tblAutoEnrolHistory (lngFKEmployee, lngAutoEnrolType, dtmTypeDate) VALUES (@p0, 12, '20170601')", mobjDb.NewEmployee(llngPKCompany, "Enrolled"))
        mobjDb.UseCompany(llngPKCompany)
        Using lobjWatcher As New DialogWatcher(), lfrmAE As New frmAEReEnrolment
            lfrmAE.Show()
            DialogWatcher.Pump()

            Assert.Equal("An employee has been re-enrolled. Re-enrolment date can not be changed.", lfrmAE.lblInfo.Text)
            ' Dirty is forced on, so Save still being disabled shows the lock holds even with
            ' unsaved changes.
            lfrmAE.Dirty = True
            Assert.False(Find(Of Button)(lfrmAE, "btnSave").Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub TheIntermediaryReportWritesTheTickedCompaniesPaysAndRefusesAWrongRange()
        Dim llngPKFirst = mobjDb.NewCompany("Report One")
        Dim llngPKSecond = mobjDb.NewCompany("Report Two")
        Dim llngPKOther = mobjDb.NewCompany("Report Other")
        mobjDb.NewPay(mobjDb.NewEmployee(llngPKFirst, "Ash"), 1, #4/28/2016#, 1200)
        mobjDb.NewPay(mobjDb.NewEmployee(llngPKSecond, "Birch"), 1, #4/29/2016#, 800)
        ' A third company with its own pay in the range is never ticked, so its line must be
        ' absent and the file must hold exactly two data lines.
        mobjDb.NewPay(mobjDb.NewEmployee(llngPKOther, "Cedar"), 1, #4/29/2016#, 500)
        mobjDb.UseCompany(llngPKFirst)
        ' A GUID in "N" format (32 hex digits, no hyphens) gives each run its own temporary file
        ' name.
        Dim lstrFile = Path.Combine(Path.GetTempPath(), "hmrc-intermediary-" & Guid.NewGuid().ToString("N") & ".csv")
        Using lobjWatcher As New DialogWatcher(), lfrmReport As New frmHMRCIntermediaryReport
            lfrmReport.Show()
            DialogWatcher.Pump()
            lfrmReport.mecPayDateFrom.Text = "01/06/2016"
            lfrmReport.mecPayDateTo.Text = "01/05/2016"
            lfrmReport.txtExportFile.Text = lstrFile

            ' No company ticked, and a from date after the to date.
            Find(Of Button)(lfrmReport, "btnExport").PerformClick()
            ' The first export has two faults at once, and both are expected in the form's message
            ' list, in the order checked below.
            Assert.Equal("An error has occured during the export process.", Find(Of Label)(lfrmReport, "lblNotificationDescription").Text)
            Assert.Equal({"No companies have been selected for export", "The To Date must be the same or later than the From date"},
                         ExportMessages(lfrmReport))
            ' The refused export must not have created the file.
            Assert.False(File.Exists(lstrFile))

            ' Rows are matched on their lngPKCompany cell because the grid also lists companies
            ' made by other tests.
            For Each lobjRow As DataGridViewRow In lfrmReport.dgv.Rows
                If {llngPKFirst, llngPKSecond}.Contains(CInt(lobjRow.Cells("lngPKCompany").Value)) Then lobjRow.Cells("colSelect").Value = True
            Next
            ' 6 April to 5 May 2016 is tax month 1, which holds the pay dates of 28 and 29 April.
            lfrmReport.mecPayDateFrom.Text = "06/04/2016"
            lfrmReport.mecPayDateTo.Text = "05/05/2016"
            Find(Of Button)(lfrmReport, "btnExport").PerformClick()
            Assert.Equal("Successfully exported file.", Find(Of Label)(lfrmReport, "lblNotificationDescription").Text)
        End Using
        ' The file is read only after Using has disposed the form, and it is deleted before any
        ' assertion so that a failing assertion does not leave it behind.
        Dim lastrLines = File.ReadAllLines(lstrFile)
        File.Delete(lstrFile)
        Assert.StartsWith("CompanyName,StaffNo,Forenames,Surname,", lastrLines(0))
        ' One is taken off for the header line.
        Assert.Equal(2, lastrLines.Length - 1)
        Assert.StartsWith("Report One,1,Sam,Ash,", lastrLines(1))
        Assert.Contains(",1200,", lastrLines(1))
        Assert.StartsWith("Report Two,1,Sam,Birch,", lastrLines(2))
    End Sub

    ''' <summary>
    ''' A control of the form by its name, where the form keeps it private.
    ''' </summary>
    Private Function Find(Of T As Control)(ByVal vfrmForm As Form, ByVal vstrName As String) As T
        ' Searching with True also looks inside nested containers; Single fails when no control,
        ' or more than one, has the name.
        Return CType(vfrmForm.Controls.Find(vstrName, True).Single(), T)
    End Function

    ''' <summary>
    ''' Gives the description of each message the form holds in its private list, in list order.
    ''' </summary>
    Private Function ExportMessages(ByVal vfrmReport As frmHMRCIntermediaryReport) As String()
        ' If the field is missing or renamed, GetField returns Nothing and GetValue throws.
        Dim llsMessages = CType(GetType(frmHMRCIntermediaryReport).GetField("mlsBLLMessage", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(vfrmReport), List(Of CALDATIX.clsBLLMessage))
        Return llsMessages.Select(Function(m) m.MessageDescription).ToArray()
    End Function

    <Fact>
    Public Sub PortalSettingsStartTheLinkAndTheTaxRatesViewOpensAndCloses()
        mobjDb.UseCompany(mobjDb.NewCompany("Portal Co"))
        ' The watcher closes frmPortalSettingsActivateLink as soon as it is visible; all three
        ' forms are disposed when the block ends.
        Using lobjWatcher As New DialogWatcher("frmPortalSettingsActivateLink"), lfrmPortal As New frmPortalSettings, lfrmRates As New frmTaxRates
            lfrmPortal.Show()
            ' No Pump follows this click, so the watched form has to be seen and closed while the
            ' click is still running for the next assertion to pass.
            Find(Of Button)(lfrmPortal, "btnSubAction").PerformClick()
            Assert.Equal({"frmPortalSettingsActivateLink"}, lobjWatcher.FormsOpened.ToArray())

            lfrmRates.Show()
            Assert.StartsWith("Contracting-out for salary related schemes", lfrmRates.lblCOSRSFinished.Text)
            lfrmRates.cmdClose.PerformClick()
            Assert.False(lfrmRates.Visible)
            Assert.Empty(lobjWatcher.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub ConfigureLinkStoresThePortalLoginThatCyteFenReadsAndSignsIn()
        ' The first call to PortalApi starts the portal API; the user added here is the login the
        ' link form must accept.
        mobjDb.PortalApi().AddUser("link@example.com", "pw-link", "Lin", "Kerr")
        ' A key of 0 skips the company lookup in UseCompany, so only the configuration and variant
        ' are loaded.
        mobjDb.UseCompany(0)
        ' The current user is keyed 1, as the single tblUser row that the fixture inserts.
        gobjGlobalData.CurrentUser = New DRADANIX.clsUser With {.PKUser = 1}
        Using lfrmLink As New frmPortalSettingsActivateLink
            lfrmLink.Show()
            lfrmLink.txtEmail.Text = "link@example.com"
            lfrmLink.txtPassword.Text = "pw-link"
            lfrmLink.btnLink.PerformClick()
            Assert.Equal("Signed in to the portal: the link between Talmevik Portal and Talmevik Payroll is configured.", lfrmLink.lblNotificationDescription.Text)
        End Using
        ' GetLoginForPortal fills these two variables, as the next assertion expects.
        Dim lstrUsername = "", lstrPassword = ""
        Assert.True(CALDATIX.clsAccount.GetLoginForPortal(lstrUsername, lstrPassword))
        Assert.Equal({"link@example.com", "pw-link"}, {lstrUsername, lstrPassword})
        ' The join shows that the credential row was both stored and linked from tblPortalSetting.
        Assert.Equal("link@example.com", mobjDb.Scalar("SELECT c.strUsername FROM tblPortalSetting s INNER JOIN tblCredential c ON c.lngPKCredential = s.lngFKCredential"))
    End Sub

    <Fact>
    Public Sub ConfigureLinkStoresNothingWithoutEMailOrPasswordAndShowsThePortalsRefusalOfAWrongPassword()
        mobjDb.PortalApi().AddUser("refused@example.com", "pw-right", "Ref", "Used")
        mobjDb.UseCompany(0)
        gobjGlobalData.CurrentUser = New DRADANIX.clsUser With {.PKUser = 1}
        Using lfrmLink As New frmPortalSettingsActivateLink
            lfrmLink.Show()
            ' A single space is expected to be refused just as an empty address would be.
            lfrmLink.txtEmail.Text = " "
            lfrmLink.txtPassword.Text = "pw-right"
            lfrmLink.btnLink.PerformClick()
            Assert.Equal("Link error: The portal e-mail address must be specified", lfrmLink.lblNotificationDescription.Text)
            lfrmLink.txtEmail.Text = "refused@example.com"
            lfrmLink.txtPassword.Text = ""
            lfrmLink.btnLink.PerformClick()
            Assert.Equal("Link error: The portal password must be specified", lfrmLink.lblNotificationDescription.Text)
            ' IN ('', @p0) covers both refused attempts, the blank address and the blank password,
            ' and shows neither stored a credential.
            Assert.Equal(0, CInt(mobjDb.Scalar("SELECT COUNT(*) FROM tblCredential WHERE strUsername IN ('', @p0)", "refused@example.com")))

            ' Both fields are now filled, so the request reaches the portal, and the portal's
            ' refusal is what the label must show.
            lfrmLink.txtPassword.Text = "pw-wrong"
            lfrmLink.btnLink.PerformClick()
            Assert.Equal("Login Failed: The e-mail address or password is wrong.", lfrmLink.lblNotificationDescription.Text)
        End Using
    End Sub

End Class

''' <summary>
''' The re-enrolment date's default pick and the intermediary report's tick boxes, on plain input.
''' </summary>
<Collection("stand-in")>
Public Class ReEnrolmentAndIntermediaryReportTests

    ''' <summary>
    ''' This class shares the same collection fixture, and so the same database, as ProgramTests.
    ''' </summary>
    Private ReadOnly mobjDb As StandInFixture

    Public Sub New(ByVal vobjDb As StandInFixture)
        mobjDb = vobjDb
    End Sub

    <Fact>
    Public Sub AReEnrolmentWindowWithOneAlignedDateOffersAndSelectsThatDate()
        Dim llngPKCompany = mobjDb.NewCompany("One Date Co", #6/15/2017#)
        ' The alignment flag is turned on, and the re-enrolment date is set to 1 January 1900 so
        ' that no earlier choice is stored.
        mobjDb.Exec("UPDATE tblCompany SET blnPRPalignedToTaxperiod = 1, dtmReEnrolmentDate = '19000101' WHERE lngPKCompany = @p0", llngPKCompany)
        mobjDb.NewEmployee(llngPKCompany, "Monthly")
        ' This second employee takes pay frequency key 2, the second frequency the fixture
        ' inserts, along with staff number '2' and its own NI number.
        mobjDb.Exec("INSERT INTO tblEmployee (lngFKCompany, lngFKLUPayFrequency, strStaffNo, strForenames, strSurname, strNINumber, dtmDOB) VALUES (@p0, 2, '2', 'Kim', 'Weekly', 'AB123456D', '19800101')", llngPKCompany)
        mobjDb.UseCompany(llngPKCompany)
        Using lobjWatcher As New DialogWatcher(), lfrmAE As New frmAEReEnrolment
            lfrmAE.Show()
            DialogWatcher.Pump()

            ' Tax months and tax weeks both start on Thursday 6 July 2017, and on no other day of
            ' the window.
            Assert.Equal({#7/6/2017#}, lfrmAE.Controls.OfType(Of LORVAFEN.clsCalendar)().Single().BoldedDates)
            ' The label gives the chosen date as dd/MM/yyyy, so 6 July 2017 appears as 06/07/2017.
            Assert.Equal("Selected Date is 06/07/2017", lfrmAE.lblSelectedDate.Text)
            Assert.Empty(lobjWatcher.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub ACompanyTickedAndThenUntickedIsLeftOutOfTheIntermediaryReport()
        Dim llngPKKept = mobjDb.NewCompany("Untick Kept")
        Dim llngPKDropped = mobjDb.NewCompany("Untick Dropped")
        mobjDb.NewPay(mobjDb.NewEmployee(llngPKKept, "Elm"), 1, #4/28/2016#, 900)
        mobjDb.NewPay(mobjDb.NewEmployee(llngPKDropped, "Fir"), 1, #4/28/2016#, 700)
        mobjDb.UseCompany(llngPKKept)
        Dim lstrFile = Path.Combine(Path.GetTempPath(), "hmrc-intermediary-" & Guid.NewGuid().ToString("N") & ".csv")
        Using lobjWatcher As New DialogWatcher(), lfrmReport As New frmHMRCIntermediaryReport
            lfrmReport.Show()
            DialogWatcher.Pump()
            For Each lobjRow As DataGridViewRow In lfrmReport.dgv.Rows
                ' Only the kept company's row is ticked.
                If CInt(lobjRow.Cells("lngPKCompany").Value) = llngPKKept Then lobjRow.Cells("colSelect").Value = True
                ' Setting this row's tick to False is what must leave its pay out of the file.
                If CInt(lobjRow.Cells("lngPKCompany").Value) = llngPKDropped Then lobjRow.Cells("colSelect").Value = False
            Next
            lfrmReport.mecPayDateFrom.Text = "06/04/2016"
            lfrmReport.mecPayDateTo.Text = "05/05/2016"
            lfrmReport.txtExportFile.Text = lstrFile
            ' This is the same lookup Find makes, written inline because Find is private to
            ' ProgramTests.
            CType(lfrmReport.Controls.Find("btnExport", True).Single(), Button).PerformClick()
        End Using
        ' The file is read after the form is disposed and deleted before the assertions run, as in
        ' the earlier report test.
        Dim lastrLines = File.ReadAllLines(lstrFile)
        File.Delete(lstrFile)
        ' One is taken off for the header, so exactly one company's line remains.
        Assert.Equal(1, lastrLines.Length - 1)
        Assert.StartsWith("Untick Kept,1,Sam,Elm,", lastrLines(1))
    End Sub

End Class
