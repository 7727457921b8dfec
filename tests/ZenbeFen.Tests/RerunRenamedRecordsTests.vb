Imports Xunit

''' <summary>
''' A company migrated for one pay frequency and migrated again for another after some of its
''' divisions, additions and pension funds were renamed in the source: the renamed ones go in as new rows,
''' the others are not inserted again, and a new fund without a GL gets the company's target GL.
''' </summary>
<Collection("migration")>
Public Class RerunRenamedRecordsTests
    Implements IClassFixture(Of MigrationFixture)

    Private ReadOnly mobjDatabases As MigrationFixture

    Public Sub New(ByVal vobjDatabases As MigrationFixture)
        mobjDatabases = vobjDatabases
    End Sub

    Private Function Source(ByVal vstrSQL As String) As Object
        Return mobjDatabases.Execute("PAYROLL1516", vstrSQL)
    End Function

    Private Function Target(ByVal vstrSQL As String) As Object
        Return mobjDatabases.Execute("PAYROLL1617", vstrSQL)
    End Function

    <Fact>
    Public Sub ARerunAfterRenamesInsertsEachRecordOnceWithTheTargetGL()
        ' Beta's GL comes first in the source, so Alpha's GL has another key there than in the target.
        Source("INSERT INTO tblGeneralLedger (lngFKCompany, strGLCode, strGLDescription) VALUES (2, '', ''), (1, '', '');
            INSERT INTO tblDivision (lngFKCompany, strDivisionName) VALUES (1, 'North'), (1, 'South');
            INSERT INTO tblAdditionDeduction (lngFKCompany, blnAddition, strDescription) VALUES (1, 1, 'Bonus'), (1, 1, 'Overtime');
            INSERT INTO tblPensionFund (lngFKCompany, strPensionFundName) VALUES (1, 'Alpha Ltd stakeholder')")
        Assert.All(mobjDatabases.Run(New MigrateCompanies("MONTHLY", False, "Alpha")).Messages, Sub(strMessage) Assert.DoesNotContain("Error", strMessage))

        Source("UPDATE tblDivision SET strDivisionName = 'North East' WHERE strDivisionName = 'North';
            UPDATE tblAdditionDeduction SET strDescription = 'Bonus 2016' WHERE strDescription = 'Bonus';
            UPDATE tblPensionFund SET strPensionFundName = 'Alpha Ltd AE pension 2016' WHERE strPensionFundName = 'Alpha Ltd AE pension'")
        Assert.All(mobjDatabases.Run(New MigrateCompanies("WEEKLY", False, "Alpha")).Messages, Sub(strMessage) Assert.DoesNotContain("Error", strMessage))

        For Each strRow In {"tblDivision WHERE strDivisionName = 'South'", "tblDivision WHERE strDivisionName = 'North East'",
                            "tblAdditionDeduction WHERE strDescription = 'Overtime'", "tblAdditionDeduction WHERE strDescription = 'Bonus 2016'",
                            "tblPensionFund WHERE strPensionFundName = 'Alpha Ltd stakeholder'", "tblPensionFund WHERE strPensionFundName = 'Alpha Ltd AE pension 2016'"}
            Assert.Equal(strRow & ": 1", strRow & ": " & CInt(Target("SELECT COUNT(*) FROM " & strRow)))
        Next
        Assert.Equal(CInt(Target("SELECT lngPKGeneralLedger FROM tblGeneralLedger")),
                     CInt(Target("SELECT lngFKGeneralLedger FROM tblPensionFund WHERE strPensionFundName = 'Alpha Ltd AE pension 2016'")))
    End Sub

End Class
