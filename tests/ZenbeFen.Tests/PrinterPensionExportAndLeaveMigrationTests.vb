Imports Xunit

''' <summary>
''' The system-wide look-ups that a target may already hold in part (titles, pension export
''' definitions and their details, report printers), and an employee's shared parental leave with
''' its partner details: each reaches the target once. An employee's bank account whose bank is
''' missing leaves the employee on the target's blank account.
''' </summary>
<Collection("migration")>
Public Class SystemWideLookUpTests
    Implements IClassFixture(Of MigrationFixture)

    ''' <summary>
    ''' Fixture shared by the tests of the "migration" collection.
    ''' </summary>
    Private ReadOnly mobjDatabases As MigrationFixture

    Public Sub New(ByVal vobjDatabases As MigrationFixture)
        mobjDatabases = vobjDatabases
    End Sub

    ''' <summary>
    ''' Runs SQL on the target database and returns what Execute gives back for it.
    ''' </summary>
    Private Function Target(ByVal vstrSQL As String) As Object
        Return mobjDatabases.Execute("PAYROLL1617", vstrSQL)
    End Function

    <Fact>
    Public Sub TitlesPensionExportsAndReportPrintersTheTargetLacksAreAddedOnce()
        ' Each look-up gets two source rows. Every report's printer becomes 'Laser', and one more
        ' report also uses 'Laser', so the same printer name is met on several reports.
        mobjDatabases.Execute("PAYROLL1516", "INSERT INTO tblLUTitle (lngSortOrder, strTitle) VALUES (2, 'Dr'), (3, 'Mrs');
            INSERT INTO tblPensionExport (strFileDefinitionName) VALUES ('Aviva'), ('NEST');
            INSERT INTO tblPensionExportDetail (strColumnName, lngRowOrder) VALUES ('Forename', 1), ('Surname', 1);
            UPDATE tblReport SET strPrinterName = 'Laser';
            INSERT INTO tblReport (lngReportNumber, strReportName, strPrinterName) VALUES (2, 'P60', 'Laser')")
        ' The target already holds one row of each pair ('Mrs', 'NEST', 'Surname'). The run must
        ' add only the missing rows.
        Target("INSERT INTO tblLUTitle (lngSortOrder, strTitle) VALUES (2, 'Mrs');
            INSERT INTO tblPensionExport (strFileDefinitionName) VALUES ('NEST');
            INSERT INTO tblPensionExportDetail (strColumnName, lngRowOrder) VALUES ('Surname', 1)")

        ' No message box text from the run may contain "Error". Assert.All also passes when no box
        ' showed.
        Assert.All(mobjDatabases.Run(New MigrateCompanies("MONTHLY", False, "Alpha")).Messages, Sub(strMessage) Assert.DoesNotContain("Error", strMessage))

        ' Each clause names a row that must exist exactly once. Rows already on the target are not
        ' added again, missing rows are added, and 'Laser' gives one printer despite several
        ' reports.
        For Each strRows In {"tblLUTitle WHERE strTitle = 'Mrs'", "tblLUTitle WHERE strTitle = 'Dr'",
                             "tblPensionExport WHERE strFileDefinitionName = 'NEST'", "tblPensionExport WHERE strFileDefinitionName = 'Aviva'",
                             "tblPensionExportDetail WHERE strColumnName = 'Surname'", "tblPensionExportDetail WHERE strColumnName = 'Forename'",
                             "tblPrinter WHERE strDeviceName = 'Laser'"}
            ' The clause is put on both sides so that a failure names the row, e.g. "tblLUTitle
            ' WHERE strTitle = 'Dr': 0" against ": 1".
            Assert.Equal(strRows & ": 1", strRows & ": " & CInt(Target("SELECT COUNT(*) FROM " & strRows)))
        Next
    End Sub

End Class

<Collection("migration")>
Public Class SharedParentalLeaveTests
    Implements IClassFixture(Of MigrationFixture)

    Private ReadOnly mobjDatabases As MigrationFixture

    Public Sub New(ByVal vobjDatabases As MigrationFixture)
        mobjDatabases = vobjDatabases
    End Sub

    Private Function Target(ByVal vstrSQL As String) As Object
        Return mobjDatabases.Execute("PAYROLL1617", vstrSQL)
    End Function

    <Fact>
    Public Sub ThePartnerIsCopiedOnceAndLeaveWithoutAPartnerKeepsNone()
        ' Smith1 (Alpha) has a partner and two periods of leave; Smith2 (Beta) one period and no partner.
        mobjDatabases.Execute("PAYROLL1516", "INSERT INTO tblPartnerDetails (lngFKEmployee) VALUES (1);
            INSERT INTO tblEmployeeSharedPL (lngFKEmployee, lngFKPartnerDetails, dtmLeaveStartDate, dtmLeaveStopDate) VALUES
                (1, 1, '20160320', '20160601'), (1, 1, '20160701', '20160801'), (2, -1, '20160320', '20160601')")

        ' Both companies are migrated in one run for "ALL", so Smith1 and Smith2 both arrive.
        Assert.All(mobjDatabases.Run(New MigrateCompanies("ALL", False, "Alpha", "Beta")).Messages, Sub(strMessage) Assert.DoesNotContain("Error", strMessage))

        ' Only one partner row is expected, though two of Smith1's leave rows refer to it.
        Assert.Equal(1, CInt(Target("SELECT COUNT(*) FROM tblPartnerDetails")))
        ' The partner's target key is found through its employee, since it need not equal the
        ' source key 1.
        Dim intPartner As Integer = CInt(Target("SELECT lngPKPartnerDetails FROM tblPartnerDetails INNER JOIN tblEmployee ON lngPKEmployee = lngFKEmployee WHERE strSurname = 'Smith1'"))
        ' Both of Smith1's periods must point at the partner's target key.
        Assert.Equal(2, CInt(Target("SELECT COUNT(*) FROM tblEmployeeSharedPL INNER JOIN tblEmployee ON lngPKEmployee = lngFKEmployee WHERE strSurname = 'Smith1' AND lngFKPartnerDetails = " & intPartner)))
        ' Smith2's source row holds -1 with no partner row, and that value must arrive unchanged.
        Assert.Equal(-1, CInt(Target("SELECT lngFKPartnerDetails FROM tblEmployeeSharedPL INNER JOIN tblEmployee ON lngPKEmployee = lngFKEmployee WHERE strSurname = 'Smith2'")))
    End Sub

End Class

<Collection("migration")>
Public Class EmployeeBankAccountTests
    Implements IClassFixture(Of MigrationFixture)

    Private ReadOnly mobjDatabases As MigrationFixture

    Public Sub New(ByVal vobjDatabases As MigrationFixture)
        mobjDatabases = vobjDatabases
    End Sub

    <Fact>
    Public Sub AnAccountWhoseBankIsMissingLeavesTheEmployeeOnTheBlankAccount()
        ' The source account 1 names a bank that is not there; the target's account 1 is someone else's.
        mobjDatabases.Execute("PAYROLL1516", "INSERT INTO tblBankAccount (lngFKLUBank, strBankAccountName) VALUES (99, 'Smith1');
            UPDATE tblEmployee SET lngFKBankAccount = 1 WHERE strSurname = 'Smith1'")
        ' The non-blank account is inserted first, so it most likely takes key 1. Carrying over
        ' the source key 1 would wrongly land Smith1 on it. The blank account's key is read back.
        Dim intBlank As Integer = CInt(mobjDatabases.Execute("PAYROLL1617", "INSERT INTO tblBankAccount (strBankAccountName) VALUES ('Other person');
            INSERT INTO tblBankAccount (blnBlank) VALUES (1); SELECT lngPKBankAccount FROM tblBankAccount WHERE blnBlank = 1"))

        mobjDatabases.Run(New MigrateCompanies("MONTHLY", False, "Alpha"))

        ' Smith1 must end on the target's blank account, not on 'Other person' or a new account.
        Assert.Equal(intBlank, CInt(mobjDatabases.Execute("PAYROLL1617", "SELECT lngFKBankAccount FROM tblEmployee WHERE strSurname = 'Smith1'")))
    End Sub

End Class
