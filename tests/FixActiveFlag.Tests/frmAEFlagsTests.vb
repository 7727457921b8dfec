Imports System.IO
Imports Xunit

''' <summary>
''' Fix Active Flag's jobs through its form, on the stand-in's payroll database: each test puts a
''' company of its own with employees and their AE history in place.
''' </summary>
<Collection("stand-in")>
Public Class frmAEFlagsTests
    Implements IDisposable

    Private ReadOnly mobjFixture As StandInFixture
    ''' <summary>
    ''' Created before the form so that its 50 ms timer is already running when a modal message box
    ''' opened by the form pumps messages; a test then checks Texts to see what was shown.
    ''' </summary>
    Private ReadOnly mobjMessages As New clsMessageBoxes
    Private ReadOnly mfrmAEFlags As New FixActiveFlag.frmAEFlags

    Public Sub New(ByVal vobjFixture As StandInFixture)
        mobjFixture = vobjFixture
        ' Showing the form creates its controls, which lstAEEmployees and SetSelected need.
        mfrmAEFlags.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        mfrmAEFlags.Dispose()
        mobjMessages.Dispose()
    End Sub

    ''' <summary>
    ''' Find searches nested controls too and the first match is taken; a form without a control of
    ''' this name makes the index throw.
    ''' </summary>
    Private ReadOnly Property lstAEEmployees As ListBox
        Get
            Return CType(mfrmAEFlags.Controls.Find("lstAEEmployees", True)(0), ListBox)
        End Get
    End Property

    ''' <summary>
    ''' Key of the 'Monthly' pay frequency, set by Company and read by Employee, so each test must
    ''' call Company before Employee.
    ''' </summary>
    Private mlngMonthly As Integer

    ''' <summary>A company with the given duty start, postponing assessment two months; returns its key.</summary>
    Private Function Company(ByVal vstrName As String, ByVal vstrDutyStart As String) As Integer
        ' The IF NOT EXISTS makes this repeatable on the shared database: the first test inserts
        ' 'Monthly' and later tests only select its key.
        mlngMonthly = CInt(mobjFixture.Execute(
            "IF NOT EXISTS (SELECT * FROM tblLUPayFrequency WHERE strPayFrequency = 'Monthly') INSERT INTO tblLUPayFrequency (strPayFrequency) VALUES ('Monthly'); " &
            "SELECT lngPKLUPayFrequency FROM tblLUPayFrequency WHERE strPayFrequency = 'Monthly'"))
        ' The client number is the name's first three letters upper-cased plus "01", e.g. "Histco"
        ' gives "HIS01", as the log lines below expect; a name under three characters makes
        ' Substring throw.
        Return CInt(mobjFixture.Execute(
            $"INSERT INTO tblCompany (strCompanyName, strClientNumber, dtmDutyStart, blnPostponeAssessonStaging, lngMonthlyPostponement) VALUES ('{vstrName}', '{vstrName.Substring(0, 3).ToUpper()}01', '{vstrDutyStart}', 1, 2); " &
            "SELECT CAST(SCOPE_IDENTITY() AS int)"))
    End Function

    ''' <summary>A monthly paid employee who joined in May 2015, not opted out, with AE history rows "type:yyyyMMdd"; returns the key.</summary>
    Private Function Employee(ByVal vlngCompany As Integer, ByVal vstrSurname As String, ByVal vstrHistory As String,
                              Optional ByVal vstrSettings As String = "") As Integer
        ' The staff number is "S" plus the surname's length, e.g. "Able" (4 letters) gives "S4",
        ' the "Staff No: S4" the list test expects.
        Dim lngEmployee = CInt(mobjFixture.Execute(
            "INSERT INTO tblEmployee (lngFKCompany, lngFKLUPayFrequency, strSurname, strForenames, strStaffNo, dtmJoinDate, dtmJobholderOptOut) " &
            $"VALUES ({vlngCompany}, {mlngMonthly}, '{vstrSurname}', 'Ann', 'S{vstrSurname.Length}', '20150501', '18000101'); " &
            "SELECT CAST(SCOPE_IDENTITY() AS int)"))
        ' Each space-separated "type:yyyyMMdd" token becomes one history row, in token order, e.g.
        ' "0:20150101 7:20150601" gives type 0 on 1 Jan 2015 then type 7 on 1 Jun 2015; an empty
        ' string adds none.
        For Each strRow In vstrHistory.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
            mobjFixture.Execute($"INSERT INTO tblAutoEnrolHistory (lngFKEmployee, lngAutoEnrolType, dtmTypeDate) VALUES ({lngEmployee}, {strRow.Split(":"c)(0)}, '{strRow.Split(":"c)(1)}')")
        Next
        ' The settings are a raw SET clause, applied after the history rows, e.g.
        ' "blnActiveAEPension = 1".
        If vstrSettings <> "" Then
            mobjFixture.Execute($"UPDATE tblEmployee SET {vstrSettings} WHERE lngPKEmployee = {lngEmployee}")
        End If
        Return lngEmployee
    End Function

    Private Function Listed(ByVal vstrCompany As String) As String()
        ' Items read "key - company surname , forenames Staff No: ..."; matching " - name " keeps
        ' only this test's rows among those of other tests' companies.
        Return lstAEEmployees.Items.Cast(Of String).Where(Function(s) s.Contains(" - " & vstrCompany & " ")).ToArray()
    End Function

    Private Function Active(ByVal vlngEmployee As Integer) As Boolean
        ' Reads the flag from the database, not from the form, so it shows what the form's job
        ' wrote.
        Return CBool(mobjFixture.Execute($"SELECT blnActiveAEPension FROM tblEmployee WHERE lngPKEmployee = {vlngEmployee}"))
    End Function

    <Fact>
    Public Sub PopulateListListsTheEmployeesWhoseActiveFlagShouldBeOn()
        Dim lngCompany = Company("Listco", "20160401")
        Dim lngAble = Employee(lngCompany, "Able", "0:20160401")
        Employee(lngCompany, "Baker", "0:20150101 7:20150601")
        Dim lngCole = Employee(lngCompany, "Cole", "3:20160401", "blnQualTransferToAE = 1")
        Employee(lngCompany, "Dee", "3:20160401")
        Dim lngEden = Employee(lngCompany, "Eden", "10:20151001")
        mobjFixture.Execute($"INSERT INTO tblEmployeePensionFund (lngFKEmployee, blnAEPension, dtmPensionEndDate) VALUES ({lngEden}, 1, '20161231')")
        Employee(lngCompany, "Fox", "0:20151001", "blnActiveAEPension = 1")
        Employee(lngCompany, "Gray", "1:20151001", "blnExludedFromAE = 1")
        Employee(lngCompany, "Hunt", "6:20150101 0:20150601")

        Assert.True(mfrmAEFlags.PopulateList())

        ' Of the eight employees, only Able and Cole are expected, in that order; Cole and Dee
        ' have the same history, and only Cole has blnQualTransferToAE set.
        Assert.Equal({$"{lngAble} - Listco Able , Ann Staff No: S4", $"{lngCole} - Listco Cole , Ann Staff No: S4"}, Listed("Listco"))
        Assert.Empty(mobjMessages.Texts)
    End Sub

    <Fact>
    Public Sub FixSwitchesTheFlagOnForTheSelectedEmployeesOnly()
        Dim lngCompany = Company("Fixco", "20160401")
        Dim lngFirst = Employee(lngCompany, "First", "0:20160401")
        Dim lngSecond = Employee(lngCompany, "Second", "2:20160401")
        mfrmAEFlags.PopulateList()
        ' Selects just the first Fixco line; FixAEFlags should then update that one employee only.
        lstAEEmployees.SetSelected(lstAEEmployees.Items.IndexOf(Listed("Fixco")(0)), True)

        Assert.True(mfrmAEFlags.FixAEFlags())

        Assert.Equal({True, False}, {Active(lngFirst), Active(lngSecond)})
        Assert.Contains(mobjMessages.Texts, Function(s) s.Contains("1 Employees Updated"))
    End Sub

    <Fact>
    Public Sub AEHistoryFixRebuildsTheRowsDatedTheFirstOfAprilAndWritesItsLog()
        Dim lngCompany = Company("Histco", "20160401")
        Dim lngHall = Employee(lngCompany, "Hall", "0:20160401")
        Dim lngIves = Employee(lngCompany, "Ives", "8:20160401")
        Dim lngJones = Employee(lngCompany, "Jones", "0:20160401")
        Dim lngMoss = Employee(lngCompany, "Moss", "10:20160401", "dtmContractualEnrolment = '20151001'")
        mobjFixture.Execute($"INSERT INTO tblEmployeePensionFund (lngFKEmployee, blnAEPension, dtmPensionEndDate) VALUES ({lngJones}, 1, '20160630')")
        mobjFixture.Execute($"INSERT INTO tblLastYearPay (lngFKEmployee, lngTaxWM) VALUES ({lngHall}, 12), ({lngIves}, 12), ({lngJones}, 12), ({lngMoss}, 12)")
        Dim strFolder = AppDomain.CurrentDomain.BaseDirectory
        ' Log files already in the folder are noted so that the one this run writes can be found
        ' by set difference.
        Dim astrLogsBefore = Directory.GetFiles(strFolder, "AE History changes *.txt")

        Assert.True(mfrmAEFlags.AEHistoryFix())

        Dim History = Function(lngEmployee As Integer) String.Join(" ", mobjFixture.Rows(
            $"SELECT lngAutoEnrolType, dtmTypeDate FROM tblAutoEnrolHistory WHERE lngFKEmployee = {lngEmployee} ORDER BY lngPKAutoEnrolHistory").
            Select(Function(r) $"{r(0)}:{CDate(r(1)):yyyyMMdd}"))
        ' Hall's type 0 row comes back dated 1 July 2016, Moss's is redated to the contractual
        ' enrolment date of 1 October 2015, and Ives's and Jones's keep 1 April 2016.
        Assert.Equal({"0:20160701", "8:20160401", "0:20160401", "10:20151001"}, {History(lngHall), History(lngIves), History(lngJones), History(lngMoss)})
        Assert.Equal({True, False, False}, {Active(lngHall), Active(lngIves), Active(lngJones)})
        ' Single requires exactly one new log; none or two fail the test.
        Dim strLog = Directory.GetFiles(strFolder, "AE History changes *.txt").Except(astrLogsBefore).Single()
        Assert.Contains("Histco - HIS01 - Hall , Ann delete month 1 Employee Auto Enrolled Record in AutoEnrol History and create historic record.", File.ReadAllText(strLog))
        Assert.Contains("Histco - HIS01 - Ives , Ann delete Month 1 Employee Assessed As Non Eligible Jobholder Record", File.ReadAllText(strLog))
        ' Removed so that the logs of later runs are not mixed with this one.
        File.Delete(strLog)
    End Sub

    <Fact>
    Public Sub AEHistoryFixDatesARebuiltRowByItsOwnCompanyNotThePreviousOne()
        Dim lngPostco = Company("Postco", "20160401")
        Dim lngSteadco = Company("Steadco", "20160401")
        ' Company always turns postponement on, so it is switched off here afterwards.
        mobjFixture.Execute($"UPDATE tblCompany SET blnPostponeAssessonStaging = 0 WHERE lngPKCompany = {lngSteadco}")
        Dim lngKerr = Employee(lngPostco, "Kerr", "0:20160401")
        Dim lngLamb = Employee(lngSteadco, "Lamb", "0:20160401")
        mobjFixture.Execute($"INSERT INTO tblLastYearPay (lngFKEmployee, lngTaxWM) VALUES ({lngKerr}, 12), ({lngLamb}, 12)")
        Dim astrLogsBefore = Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory, "AE History changes *.txt")

        Assert.True(mfrmAEFlags.AEHistoryFix())

        ' Kerr's company postpones two months; Lamb's does not, so Lamb's row keeps its date.
        Dim Enrolled = Function(lngEmployee As Integer) CDate(mobjFixture.Execute(
            $"SELECT dtmTypeDate FROM tblAutoEnrolHistory WHERE lngFKEmployee = {lngEmployee} AND lngAutoEnrolType = 0"))
        Assert.Equal({#7/1/2016#, #4/1/2016#}, {Enrolled(lngKerr), Enrolled(lngLamb)})
        ' Whatever logs this run wrote are deleted without checking how many there were.
        For Each strLog In Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory, "AE History changes *.txt").Except(astrLogsBefore)
            File.Delete(strLog)
        Next
    End Sub

    <Fact>
    Public Sub WithoutPayrollIniTheProgramSaysSoAndStops()
        Dim strIni = mobjFixture.IniFile
        ' The ini is moved aside, not deleted, so that the finally block can put it back for the
        ' rest of the collection even if an assert fails.
        File.Move(strIni, strIni & ".away")
        Try
            ' Runs this test assembly under mono as its own process, whose entry point is
            ' modStopTest.Main; its output is captured to read what the message boxes printed.
            Dim objStart As New ProcessStartInfo("mono", $"""{GetType(modStopTest).Assembly.Location}""") With {
                .UseShellExecute = False, .RedirectStandardOutput = True}
            Using objProgram = Process.Start(objStart)
                Dim blnStopped = objProgram.WaitForExit(60000)
                ' A process still running after 60 seconds is killed, and the assert below then
                ' fails instead of the test hanging.
                If Not blnStopped Then objProgram.Kill()
                Dim strOutput = objProgram.StandardOutput.ReadToEnd()
                Assert.True(blnStopped)
                Assert.Contains("Payroll.ini is missing", strOutput)
                ' The absence of "not stopped" shows that the program ended the process inside
                ' PopulateList, before modStopTest's last line.
                Assert.DoesNotContain("not stopped", strOutput)
            End Using
        Finally
            File.Move(strIni & ".away", strIni)
        End Try
    End Sub
End Class
