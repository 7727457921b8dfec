Imports Xunit

''' <summary>What the migration makes of a retired pension scheme type met more than once in a run.</summary>
<Collection("migration")>
Public Class PensionSchemeTypeTests
    Implements IClassFixture(Of MigrationFixture)

    ''' <summary>
    ''' Fixture shared by the tests of the "migration" collection; PAYROLL1516 is the source
    ''' database and PAYROLL1617 the target.
    ''' </summary>
    Private ReadOnly mobjDatabases As MigrationFixture

    Public Sub New(ByVal vobjDatabases As MigrationFixture)
        mobjDatabases = vobjDatabases
    End Sub

    <Fact>
    Public Sub ACOMPSchemeTypeOfTheCompanyAndOfItsEmployeesFundBothBecomeNone()
        ' The source holds the retired COMP type and '(None)'. Both company B001 and employee 2's
        ' pension fund point at key 2, so the same retired type is met twice in one run.
        mobjDatabases.Execute("PAYROLL1516", "INSERT INTO tblLUPensionSchemeType (strDescription, lngSortOrder) VALUES ('C - (COMP) NI Rebate value only', 2), ('(None)', 3);
            UPDATE tblCompany SET lngFKLUPensionSchemeType = 2 WHERE strClientNumber = 'B001';
            UPDATE tblEmployeePensionFund SET lngFKLUPensionSchemeType = 2 WHERE lngFKEmployee = 2")
        ' The target holds only '(None)'. Its key is read back, so the assertions never rely on it
        ' matching any source key.
        Dim intTargetNone As Integer = CInt(mobjDatabases.Execute("PAYROLL1617", "INSERT INTO tblLUPensionSchemeType (strDescription, lngSortOrder) VALUES ('(None)', 2); SELECT lngPKLUPensionSchemeType FROM tblLUPensionSchemeType WHERE strDescription = '(None)'"))

        ' Only Beta is migrated, for WEEKLY. Employee 2 reaches the target as Smith2.
        mobjDatabases.Run(New MigrateCompanies("WEEKLY", False, "Beta"))

        Assert.Equal(intTargetNone, CInt(mobjDatabases.Execute("PAYROLL1617", "SELECT lngFKLUPensionSchemeType FROM tblCompany WHERE strClientNumber = 'B001'")))
        ' The employee is found by surname because the target's employee key can differ from the
        ' source's 2.
        Assert.Equal(intTargetNone, CInt(mobjDatabases.Execute("PAYROLL1617", "SELECT lngFKLUPensionSchemeType FROM tblEmployeePensionFund WHERE lngFKEmployee = (SELECT lngPKEmployee FROM tblEmployee WHERE strSurname = 'Smith2')")))
    End Sub

End Class
