Imports System.Globalization
Imports System.IO
Imports System.Threading
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' The Year End Migration Utility started at modMain.Main over two stand-in databases: its main
''' window, its check of the database files, and the migration of companies with the system-wide
''' and work-management records, each scenario on databases of its own.
''' </summary>
<Collection("migration")>
Public Class StartTests
    Implements IClassFixture(Of MigrationFixture)

    ''' <summary>
    ''' Both tests in this class share one fixture. Only the first test adds a company, and the
    ''' second does not look at the company list.
    ''' </summary>
    Private ReadOnly mobjDatabases As MigrationFixture

    Public Sub New(ByVal vobjDatabases As MigrationFixture)
        mobjDatabases = vobjDatabases
    End Sub

    ''' <summary>
    ''' Serializable so that the scenario is copied into the program's domain and comes back with
    ''' its fields filled in.
    ''' </summary>
    <Serializable>
    Private Class LookAtTheWindow
        Inherits Scenario
        Public Title, Folder As String
        Public Listed, ListedAll As String()

        ''' <summary>
        ''' Ticking chkListAll is expected to refill lstCompanies at once, so the second read shows
        ''' the list with List all on.
        ''' </summary>
        Public Overrides Sub Act(ByVal vfrmMain As Form)
            Title = vfrmMain.Text
            Folder = vfrmMain.Controls("txtSourceFolder").Text
            Listed = CType(vfrmMain.Controls("lstCompanies"), ListBox).Items.Cast(Of String).ToArray()
            CType(vfrmMain.Controls("chkListAll"), CheckBox).Checked = True
            ListedAll = CType(vfrmMain.Controls("lstCompanies"), ListBox).Items.Cast(Of String).ToArray()
        End Sub
    End Class

    <Fact>
    Public Sub TheWindowNamesBothYearsAndListsTheCompaniesNotYetMigrated()
        ' This company is given the same marks a full migration leaves in the source
        ' (lngMigrationToNextTaxYear 2 and strPayFreqMigrated 'ALL', see MigrateAllTests). It
        ' should therefore be left out of the normal list and appear with "(Migrated)" only under
        ' List all.
        mobjDatabases.Execute("PAYROLL1516", "INSERT INTO tblCompany (strCompanyName, strClientNumber, lngFKSection, lngMigrationToNextTaxYear, strPayFreqMigrated) VALUES ('Gamma Ltd', 'G001', 1, 2, 'ALL')")

        Dim objSeen = mobjDatabases.Run(New LookAtTheWindow)

        Assert.Equal("Year End Migration Utility from PAYROLL1516 to PAYROLL1617", objSeen.Title)
        Assert.Equal(mobjDatabases.SourceFolder, objSeen.Folder)
        ' Entries read "<client number> - <company name>".
        Assert.Equal({"A001 - Alpha Ltd", "B001 - Beta Ltd"}, objSeen.Listed)
        Assert.Equal({"A001 - Alpha Ltd", "B001 - Beta Ltd", "G001 - Gamma Ltd (Migrated)"}, objSeen.ListedAll)
    End Sub

    <Serializable>
    Private Class CheckTheFiles
        Inherits Scenario
        Public Found As Boolean
        Public Message As String = ""
        Public Missing As String = ""

        Public Overrides Sub Act(ByVal vfrmMain As Form)
            ' The path is read from the program's own global data inside its domain, which is the
            ' same path CheckFiles tests.
            Dim strMdf As String = gobjGlobalData.SourceFolder & gobjGlobalData.SourceDBFile
            ' CheckFiles puts its text into the string it is passed, which is why Message and
            ' Missing start as "" and are read afterwards.
            Found = CheckFiles(Message)
            ' The .mdf link is moved aside to make the second check fail, then put back so later
            ' scenarios on this fixture still find it.
            File.Move(strMdf, strMdf & ".away")
            CheckFiles(Missing)
            File.Move(strMdf & ".away", strMdf)
        End Sub
    End Class

    <Fact>
    Public Sub CheckFilesNamesAMissingDatabaseFile()
        Dim objSeen = mobjDatabases.Run(New CheckTheFiles)

        Assert.True(objSeen.Found, objSeen.Message)
        ' StartsWith is used because the message may carry more text after the folder.
        Assert.StartsWith("Can't find the Source Database (PAYROLL1516.mdf) in the Source Folder - " & mobjDatabases.SourceFolder, objSeen.Missing)
    End Sub

End Class

''' <summary>Migrates the companies named for a pay frequency, with List all when asked; keeps the log.</summary>
<Serializable>
Public Class MigrateCompanies
    Inherits Scenario
    Private ReadOnly mstrPayFrequency As String
    Private ReadOnly mblnListAll As Boolean
    ''' <summary>
    ''' The company names are handed unchanged to Migrate.
    ''' </summary>
    Private ReadOnly mstrCompanies As String()
    ''' <summary>
    ''' This is a public field so the log travels back with the returned copy.
    ''' </summary>
    Public Log As String = ""

    Public Sub New(ByVal vstrPayFrequency As String, ByVal vblnListAll As Boolean, ByVal ParamArray vstrCompanies() As String)
        mstrPayFrequency = vstrPayFrequency
        mblnListAll = vblnListAll
        mstrCompanies = vstrCompanies
    End Sub

    Public Overrides Sub Act(ByVal vfrmMain As Form)
        ' List all must be set before migrating, because companies already marked as migrated can
        ' only be picked from the full list.
        CType(vfrmMain.Controls("chkListAll"), CheckBox).Checked = mblnListAll
        Migrate(vfrmMain, mstrPayFrequency, mstrCompanies)
        Log = ReadLog()
    End Sub
End Class

<Collection("migration")>
Public Class MigrateAllTests
    Implements IClassFixture(Of MigrationFixture)

    Private ReadOnly mobjDatabases As MigrationFixture

    Public Sub New(ByVal vobjDatabases As MigrationFixture)
        mobjDatabases = vobjDatabases
    End Sub

    Private Function Target(ByVal vstrSQL As String) As Object
        Return mobjDatabases.Execute("PAYROLL1617", vstrSQL)
    End Function

    <Fact>
    Public Sub BothCompaniesReachTheTargetWithTheirRecordsAndASecondRunSkipsThem()
        Dim objRun = mobjDatabases.Run(New MigrateCompanies("ALL", False, "Alpha", "Beta"))

        Assert.All(objRun.Messages, Sub(strMessage) Assert.DoesNotContain("Error", strMessage))
        Assert.Equal(2, CInt(Target("SELECT COUNT(*) FROM tblCompany")))
        For Each strClient In {"A001", "B001"}
            ' Filtering on lngFKSection = 1 also checks that the company kept its section.
            Dim intCompany As Integer = CInt(Target("SELECT lngPKCompany FROM tblCompany WHERE strClientNumber = '" & strClient & "' AND lngFKSection = 1"))
            Assert.Equal(1, CInt(Target("SELECT COUNT(*) FROM tblEmployee WHERE lngFKCompany = " & intCompany)))
            Assert.Equal(1, CInt(Target("SELECT COUNT(*) FROM tblEmployeePensionFund INNER JOIN tblPensionFund ON lngPKPensionFund = lngFKPensionFund WHERE tblPensionFund.lngFKCompany = " & intCompany)))
            Assert.Equal(1, CInt(Target("SELECT COUNT(*) FROM tblAutoEnrolHistory INNER JOIN tblEmployee ON lngPKEmployee = lngFKEmployee WHERE lngFKCompany = " & intCompany)))
            ' The last-year pay row comes from the company's single 2015-2016 pay.
            Assert.Equal(1, CInt(Target("SELECT COUNT(*) FROM tblLastYearPay INNER JOIN tblEmployee ON lngPKEmployee = lngFKEmployee WHERE lngFKCompany = " & intCompany)))
            Assert.Equal(12, CInt(Target("SELECT COUNT(*) FROM tblCompanyMonth WHERE lngFKCompany = " & intCompany)))
            ' A migration with "ALL" marks the source company "ALL" and sets
            ' lngMigrationToNextTaxYear to 2. A run for one frequency leaves it at 0, as
            ' MigratePayFrequencyTests shows.
            Assert.Equal("ALL", mobjDatabases.Execute("PAYROLL1516", "SELECT strPayFreqMigrated FROM tblCompany WHERE strClientNumber = @p0", strClient))
            Assert.Equal(2, CInt(mobjDatabases.Execute("PAYROLL1516", "SELECT lngMigrationToNextTaxYear FROM tblCompany WHERE strClientNumber = @p0", strClient)))
        Next
        ' The log pads its step names to a fixed width, so these strings must match their spacing
        ' exactly.
        Assert.Contains("Insert Employee                     OK [Smith1, J]", objRun.Log)
        Assert.Contains("ALL pay frequencies Company MigratedOK [Beta Ltd]", objRun.Log)

        ' The second run turns List all on so the already-migrated companies can be picked at all.
        ' The program must refuse them, so the counts stay at 2.
        objRun = mobjDatabases.Run(New MigrateCompanies("ALL", True, "Alpha", "Beta"))

        Assert.Equal(2, CInt(Target("SELECT COUNT(*) FROM tblCompany")))
        Assert.Equal(2, CInt(Target("SELECT COUNT(*) FROM tblEmployee")))
        Assert.Contains("Company ""Alpha Ltd"" has already been migrated to this database for 2016-2017.", objRun.Log)
    End Sub

End Class

<Collection("migration")>
Public Class CopyTests
    Implements IClassFixture(Of MigrationFixture)

    Private ReadOnly mobjDatabases As MigrationFixture

    Public Sub New(ByVal vobjDatabases As MigrationFixture)
        mobjDatabases = vobjDatabases
    End Sub

    <Fact>
    Public Sub TheMigratedRowsKeepTheSourcesColumns()
        mobjDatabases.Run(New MigrateCompanies("ALL", False, "Alpha", "Beta"))

        For Each objRow In {New With {.Row = "tblCompany WHERE strClientNumber = 'A001'", .Columns = {"strAddress1", "lngMonthlyPostponement"}},
                            New With {.Row = "tblEmployee WHERE strSurname = 'Smith2'", .Columns = {"strNINumber", "dtmDOB", "strAddress1", "strPostcode", "lngGender"}},
                            New With {.Row = "tblPensionFund WHERE strPensionFundName = 'Beta Ltd AE pension'", .Columns = {"dblEePercentage", "dblErPercentage"}},
                            New With {.Row = "tblEmployeePensionFund WHERE lngFKEmployee = (SELECT lngPKEmployee FROM tblEmployee WHERE strSurname = 'Smith2')", .Columns = {"dblEePercent", "dblErPercent"}},
                            New With {.Row = "tblUser WHERE strUserName = 'JOE'", .Columns = {"strFirstName", "strLastName"}}}
            For Each strColumn In objRow.Columns
                Dim strSQL As String = "SELECT " & strColumn & " FROM " & objRow.Row
                ' Both sides are compared as text that includes the SQL, so a mismatch names the
                ' table and column. Smith2 is the employee of B001.
                Assert.Equal(strSQL & " = " & CStr(mobjDatabases.Execute("PAYROLL1516", strSQL)), strSQL & " = " & CStr(mobjDatabases.Execute("PAYROLL1617", strSQL)))
            Next
        Next
    End Sub

End Class

<Collection("migration")>
Public Class SystemWideTests
    Implements IClassFixture(Of MigrationFixture)

    Private ReadOnly mobjDatabases As MigrationFixture

    Public Sub New(ByVal vobjDatabases As MigrationFixture)
        mobjDatabases = vobjDatabases
    End Sub

    Private Function Target(ByVal vstrSQL As String) As Object
        Return mobjDatabases.Execute("PAYROLL1617", vstrSQL)
    End Function

    <Fact>
    Public Sub TheSystemWideAndWorkManagementRecordsReachTheTargetOnce()
        Target("INSERT INTO tblCredential (strUsername, strPassword) VALUES ('gateway', 'secret')")
        mobjDatabases.Execute("PAYROLL1516", "INSERT INTO tblErrorLog (strErrorMessage) VALUES ('Missing look-up')")
        mobjDatabases.Execute("PAYROLL1516", "UPDATE tblConfiguration SET strP32FolderPath = 'C:\P32 archive', blnPasswordEmployeePayslips = 1, blnPasswordP32Reports = 0")

        ' Two identical runs show the system-wide and work-management rows are copied only once.
        For intRun = 1 To 2
            Assert.All(mobjDatabases.Run(New MigrateCompanies("MONTHLY", True, "Alpha")).Messages, Sub(strMessage) Assert.DoesNotContain("Error", strMessage))
        Next

        Assert.Equal(1, CInt(Target("SELECT COUNT(*) FROM tblUser WHERE strUserName = 'JOE'")))
        Assert.Equal(1, CInt(Target("SELECT COUNT(*) FROM tblCredential")))
        Assert.Equal(1, CInt(Target("SELECT COUNT(*) FROM tblAccount WHERE strIdentifier = 'HMRC-1' AND lngFKCredential = (SELECT lngPKCredential FROM tblCredential)")))
        Assert.Equal(1, CInt(Target("SELECT COUNT(*) FROM tblBureau WHERE strBureauName = 'North bureau'")))
        ' JOE is user 2 in the source, so the resource schedule must be repointed to JOE's key in
        ' the target.
        Assert.Equal(1, CInt(Target("SELECT COUNT(*) FROM tblResourceSchedule WHERE lngFKUser = (SELECT lngPKUser FROM tblUser WHERE strUserName = 'JOE')")))
        Assert.Equal("Demonstration", Target("SELECT strRegistrationName FROM tblRegistration"))
        Assert.Equal(1, CInt(Target("SELECT COUNT(*) FROM tblRegistration")))
        Assert.Equal(1, CInt(Target("SELECT COUNT(*) FROM tblErrorLog")))
        Assert.Equal("C:\P32 archive", Target("SELECT strP32FolderPath FROM tblConfiguration"))
        Assert.True(CBool(Target("SELECT blnPasswordEmployeePayslips FROM tblConfiguration")))
    End Sub

End Class

<Collection("migration")>
Public Class MigratePayFrequencyTests
    Implements IClassFixture(Of MigrationFixture)

    Private ReadOnly mobjDatabases As MigrationFixture

    Public Sub New(ByVal vobjDatabases As MigrationFixture)
        mobjDatabases = vobjDatabases
    End Sub

    <Fact>
    Public Sub EachRunTakesTheEmployeesOfItsFrequencyIntoOneTargetCompany()
        ' B001 is weekly, so a MONTHLY run brings only A001's monthly employee into the target (1
        ' row). B001's source mark becomes "M".
        mobjDatabases.Run(New MigrateCompanies("MONTHLY", False, "Alpha", "Beta"))

        Assert.Equal(1, CInt(mobjDatabases.Execute("PAYROLL1617", "SELECT COUNT(*) FROM tblEmployee")))
        Assert.Equal("M", mobjDatabases.Execute("PAYROLL1516", "SELECT strPayFreqMigrated FROM tblCompany WHERE strClientNumber = 'B001'"))

        ' The weekly run must reuse the B001 company the monthly run created and add its weekly
        ' employee there.
        mobjDatabases.Run(New MigrateCompanies("WEEKLY", False, "Beta"))

        Assert.Equal(1, CInt(mobjDatabases.Execute("PAYROLL1617", "SELECT COUNT(*) FROM tblCompany WHERE strClientNumber = 'B001'")))
        Assert.Equal(1, CInt(mobjDatabases.Execute("PAYROLL1617", "SELECT COUNT(*) FROM tblEmployee INNER JOIN tblCompany ON lngPKCompany = lngFKCompany WHERE strClientNumber = 'B001'")))
        ' The new frequency letter is put in front of the existing mark, so "M" becomes "W, M".
        ' Since this is not an ALL run, lngMigrationToNextTaxYear stays 0.
        Assert.Equal("W, M", mobjDatabases.Execute("PAYROLL1516", "SELECT strPayFreqMigrated FROM tblCompany WHERE strClientNumber = 'B001'"))
        Assert.Equal(0, CInt(mobjDatabases.Execute("PAYROLL1516", "SELECT lngMigrationToNextTaxYear FROM tblCompany WHERE strClientNumber = 'B001'")))
    End Sub

End Class

<Collection("migration")>
Public Class RepeatedRunTests
    Implements IClassFixture(Of MigrationFixture)

    Private ReadOnly mobjDatabases As MigrationFixture

    Public Sub New(ByVal vobjDatabases As MigrationFixture)
        mobjDatabases = vobjDatabases
    End Sub

    <Fact>
    Public Sub MonthlyThenWeeklyThenAllLeaveEachRowInTheTargetOnce()
        ' The third run needs List all, because after the weekly run both companies may be listed
        ' as migrated.
        For Each objRun In {New With {.Frequency = "MONTHLY", .ListAll = False}, New With {.Frequency = "WEEKLY", .ListAll = False}, New With {.Frequency = "ALL", .ListAll = True}}
            Assert.All(mobjDatabases.Run(New MigrateCompanies(objRun.Frequency, objRun.ListAll, "Alpha", "Beta")).Messages, Sub(strMessage) Assert.DoesNotContain("Error", strMessage))
        Next

        For Each strTable In {"tblCompany", "tblEmployee", "tblPensionFund", "tblEmployeePensionFund", "tblAutoEnrolHistory", "tblUser"}
            ' Each table should hold two rows after the three runs. For tblUser these are SVR, who
            ' was already in the target, and JOE, copied once.
            Assert.Equal(2, CInt(mobjDatabases.Execute("PAYROLL1617", "SELECT COUNT(*) FROM " & strTable)))
        Next
    End Sub

End Class

''' <summary>Migrates as MigrateCompanies does, with the thread's culture month-first (en-US).</summary>
<Serializable>
Public Class MigrateCompaniesInAMonthFirstCulture
    Inherits MigrateCompanies

    Public Sub New(ByVal vstrPayFrequency As String, ByVal ParamArray vstrCompanies() As String)
        MyBase.New(vstrPayFrequency, False, vstrCompanies)
    End Sub

    Public Overrides Sub Act(ByVal vfrmMain As Form)
        ' The thread's culture is saved so that it is restored on the thread that runs the
        ' scenario, even if the migration throws.
        Dim objCulture As CultureInfo = Thread.CurrentThread.CurrentCulture
        Try
            ' Under en-US a date such as 06/01/2016 reads as June 1, not 6 January. Any date text
            ' that passes through the current culture is therefore read differently here.
            Thread.CurrentThread.CurrentCulture = New CultureInfo("en-US")
            MyBase.Act(vfrmMain)
        Finally
            Thread.CurrentThread.CurrentCulture = objCulture
        End Try
    End Sub
End Class

<Collection("migration")>
Public Class CultureTests
    Implements IClassFixture(Of MigrationFixture)

    Private ReadOnly mobjDatabases As MigrationFixture

    Public Sub New(ByVal vobjDatabases As MigrationFixture)
        mobjDatabases = vobjDatabases
    End Sub

    <Fact>
    Public Sub BothCompaniesEmployeesReachTheTargetUnderAMonthFirstCulture()
        Dim objRun = mobjDatabases.Run(New MigrateCompaniesInAMonthFirstCulture("ALL", "Alpha", "Beta"))

        Assert.All(objRun.Messages, Sub(strMessage) Assert.DoesNotContain("Error", strMessage))
        Assert.Equal(2, CInt(mobjDatabases.Execute("PAYROLL1617", "SELECT COUNT(*) FROM tblEmployee")))
    End Sub

End Class

<Collection("migration")>
Public Class LastYearPayTests
    Implements IClassFixture(Of MigrationFixture)

    Private ReadOnly mobjDatabases As MigrationFixture

    Public Sub New(ByVal vobjDatabases As MigrationFixture)
        mobjDatabases = vobjDatabases
    End Sub

    <Fact>
    Public Sub TheSalaryExchangeAutoEnrolmentPensionAndSickRowsOfAPayReachItsOwnLastYearPay()
        ' Smith1's pay has a salary-exchange AVC and another salary exchange, a non-auto-enrolment
        ' pension row after its auto-enrolment one, and a sick row; his later pay has no sick row.
        mobjDatabases.Execute("PAYROLL1516", "INSERT INTO tblAdditionDeduction (lngFKCompany, strDescription, blnSalaryExchange) VALUES (1, 'Sal sac AVC', 1), (1, 'Sal sac pension', 1);
            INSERT INTO tblPayAdditionDeduction (lngFKPay, lngFKAdditionDeduction, dblAmount, blnSalaryExchange) VALUES (1, 1, 20, 1), (1, 2, 50, 1);
            INSERT INTO tblPayPensionFund (lngFKPay, lngFKPensionFund, blnAEPension, dblMPEE, dblMPER) VALUES (1, 1, 1, 40, 24), (1, 1, 0, 25, 15);
            INSERT INTO tblPaySick (lngFKPay, lngTotalNumberOfWeeks, lngWaitingDays, blnSSPNotDue, dblAverageWeeklyEarnings) VALUES (1, 3, 3, 1, 300);
            INSERT INTO tblPay (lngFKEmployee, lngFKCompany, lngFKLUPayFrequency, lngFKLUTaxYear, lngTaxWM, lngPayWM, dblGrossPay, dtmPayDate) VALUES (1, 1, 1, 1, 13, 13, 1500, '20160405')")

        Assert.All(mobjDatabases.Run(New MigrateCompanies("MONTHLY", False, "Alpha")).Messages, Sub(strMessage) Assert.DoesNotContain("Error", strMessage))

        ' Only A001 is migrated, so lngTaxWM = 12 selects the row built from pay 1. Its AVC salary
        ' exchange (20) and other salary exchange (50) land in separate columns.
        Assert.Equal(20.0, CDbl(mobjDatabases.Execute("PAYROLL1617", "SELECT dblOptOutSalSacAVC FROM tblLastYearPay WHERE lngTaxWM = 12")))
        Assert.Equal(50.0, CDbl(mobjDatabases.Execute("PAYROLL1617", "SELECT dblOptOutEeSalSac FROM tblLastYearPay WHERE lngTaxWM = 12")))
        ' The auto-enrolment pension row gives 40 and 24. The later non-auto-enrolment row (25 and
        ' 15) must not replace those values.
        Assert.Equal(40.0, CDbl(mobjDatabases.Execute("PAYROLL1617", "SELECT dblOptOutEeContributions FROM tblLastYearPay WHERE lngTaxWM = 12")))
        Assert.Equal(24.0, CDbl(mobjDatabases.Execute("PAYROLL1617", "SELECT dblOptOutErContribs FROM tblLastYearPay WHERE lngTaxWM = 12")))
        For Each strColumn In {"dblTotalNumberOfWeeks", "lngWaitingDays", "blnSSPNotDue", "dblAverageWeeklyEarnings"}
            Dim strSQL As String = "SELECT " & strColumn & " FROM tblLastYearPay WHERE lngTaxWM = "
            Assert.NotEqual(0.0, Convert.ToDouble(mobjDatabases.Execute("PAYROLL1617", strSQL & "12")))
            Assert.Equal(strColumn & " 0", strColumn & " " & Convert.ToDouble(mobjDatabases.Execute("PAYROLL1617", strSQL & "13")))
        Next
    End Sub

End Class
