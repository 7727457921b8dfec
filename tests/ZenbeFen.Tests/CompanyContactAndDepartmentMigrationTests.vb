Imports Xunit

''' <summary>
''' The company's own contact and departments: a company without a contact, and a rerun for a
''' second pay frequency that finds a department missing from the target.
''' </summary>
<Collection("migration")>
Public Class CompanyContactAndDepartmentTests
    Implements IClassFixture(Of MigrationFixture)

    ''' <summary>
    ''' xUnit creates one fixture per test class, so both tests here share the same two databases.
    ''' Each test works on its own company (A001 or B001), so neither sees the other's rows. The
    ''' "migration" collection runs these classes one at a time.
    ''' </summary>
    Private ReadOnly mobjDatabases As MigrationFixture

    Public Sub New(ByVal vobjDatabases As MigrationFixture)
        mobjDatabases = vobjDatabases
    End Sub

    <Fact>
    Public Sub ACompanyWithoutAContactIsMigrated()
        ' A contact key of 0 matches no tblContact row, which gives a company with no contact.
        mobjDatabases.Execute("PAYROLL1516", "UPDATE tblCompany SET lngFKContact = 0 WHERE strClientNumber = 'A001'")

        Dim objRun = mobjDatabases.Run(New MigrateCompanies("ALL", False, "Alpha"))

        Assert.All(objRun.Messages, Sub(strMessage) Assert.DoesNotContain("Error", strMessage))
        Assert.Equal(1, CInt(mobjDatabases.Execute("PAYROLL1617", "SELECT COUNT(*) FROM tblEmployee INNER JOIN tblCompany ON lngPKCompany = lngFKCompany WHERE strClientNumber = 'A001'")))
        Assert.Equal(0, CInt(mobjDatabases.Execute("PAYROLL1617", "SELECT lngFKContact FROM tblCompany WHERE strClientNumber = 'A001'")))
    End Sub

    <Fact>
    Public Sub ARerunAddsTheMissingDepartmentOnceAndKeepsTheOthers()
        ' Company 2 is B001, whose pay frequency 2 is Weekly.
        mobjDatabases.Execute("PAYROLL1516", "INSERT INTO tblDepartment (lngFKCompany, strDepartmentName) VALUES (2, 'Admin'), (2, 'Sales')")
        ' A monthly run takes B001 into the target with both departments but without its weekly
        ' employee. The DELETE then leaves the target missing Admin, as if the first run had not
        ' copied it.
        mobjDatabases.Run(New MigrateCompanies("MONTHLY", False, "Beta"))
        mobjDatabases.Execute("PAYROLL1617", "DELETE FROM tblDepartment WHERE strDepartmentName = 'Admin'")

        ' The weekly run must find the existing B001 company, add Admin back once and leave Sales
        ' as it is, so each count below is 1.
        Dim objRun = mobjDatabases.Run(New MigrateCompanies("WEEKLY", False, "Beta"))

        Assert.All(objRun.Messages, Sub(strMessage) Assert.DoesNotContain("Error", strMessage))
        For Each strDepartment In {"Admin", "Sales"}
            ' The department name sits on both sides of the comparison, so a failure shows which
            ' department is wrong.
            Assert.Equal(strDepartment & " 1", strDepartment & " " & CInt(mobjDatabases.Execute("PAYROLL1617", "SELECT COUNT(*) FROM tblDepartment INNER JOIN tblCompany ON lngPKCompany = lngFKCompany WHERE strClientNumber = 'B001' AND strDepartmentName = @p0", strDepartment)))
        Next
    End Sub

End Class
