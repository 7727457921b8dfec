Imports System.Data.SqlClient
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports StandIn
Imports Xunit

''' <summary>
''' The upgrade's start on a payroll database that the SQL Server stand-in makes from database/payroll
''' (which lacks tables and columns of the 2016/17 layout), set back further to an older release:
''' version 15.30, the credential tables under their old names, a pay to correct. The message boxes
''' that the upgrade shows are read and closed.
''' </summary>
Public Class UpgradeTests
    Implements IDisposable

    Private ReadOnly mobjStandIn As New StandInServer("payroll")

    Public Sub New()
        mobjStandIn.WriteIni(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "datafiles", "payroll.ini"), "payroll")
        Execute("INSERT INTO tblConfiguration (strVersion) VALUES ('15.30.1')",
                "EXEC sp_rename 'tblAccountBureau', 'tblCredentialBureau'",
                "EXEC sp_rename 'tblCredentialBureau.lngPKAccountBureau', 'lngPKCredentialBureau', 'COLUMN'",
                "INSERT INTO tblEmployee (lngFKLUPayFrequency, lngLastPayStatus, lngLastTaxWM) VALUES (1, 3, 1)",
                "INSERT INTO tblPay (lngFKEmployee, lngFKLUPayFrequency, lngPayStatus, lngTaxWM) VALUES (@@IDENTITY, 1, 1, 1)")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        mobjStandIn.Dispose()
    End Sub

    Private Sub Execute(ParamArray vstrSQL() As String)
        Using cnn As New SqlConnection(mobjStandIn.ConnectionString("payroll"))
            cnn.Open()
            For Each strSQL In vstrSQL
                Using cmd As New SqlCommand(strSQL, cnn)
                    cmd.ExecuteNonQuery()
                End Using
            Next
        End Using
    End Sub

    ''' <summary>The first column of each row a query gives, as text.</summary>
    Private Function Values(vstrSQL As String) As List(Of String)
        Dim lstValues As New List(Of String)
        Using cnn As New SqlConnection(mobjStandIn.ConnectionString("payroll"))
            cnn.Open()
            Using rdr = New SqlCommand(vstrSQL, cnn).ExecuteReader()
                While rdr.Read()
                    lstValues.Add(Convert.ToString(rdr(0)))
                End While
            End Using
        End Using
        Return lstValues
    End Function

    ''' <summary>Each table's columns with their types, and its row count.</summary>
    Private Function Layout() As List(Of String)
        Dim lstLayout = Values("SELECT TABLE_NAME + '.' + COLUMN_NAME + ' ' + DATA_TYPE FROM INFORMATION_SCHEMA.COLUMNS ORDER BY TABLE_NAME, COLUMN_NAME")
        For Each strTable In Values("SELECT TABLE_NAME FROM INFORMATION_SCHEMA.TABLES ORDER BY TABLE_NAME")
            lstLayout.Add(strTable & " rows " & Values("SELECT COUNT(*) FROM [" & strTable & "]")(0))
        Next
        Return lstLayout
    End Function

    ''' <summary>Runs the start; gives its exit code and the texts of the message boxes it showed.</summary>
    Private Shared Function Start(ByRef rlstMessages As List(Of String)) As Integer
        Dim lstMessages As New List(Of String)
        Using tmr As New Timer With {.Interval = 50}
            AddHandler tmr.Tick,
                Sub()
                    For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList()
                        Dim fld = frm.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
                        If fld IsNot Nothing Then
                            lstMessages.Add(CStr(fld.GetValue(frm)))
                            frm.Close()
                        End If
                    Next
                End Sub
            tmr.Start()
            Start = modMain.Main()
        End Using
        rlstMessages = lstMessages
    End Function

    <Fact>
    Public Sub TheUpgradeBringsTheDatabaseToTheLayoutAndASecondRunChangesNothing()
        Dim lstMessages As List(Of String) = Nothing

        Assert.Equal(0, Start(lstMessages))
        Assert.Equal({"The database payroll has been upgraded to 2016/17."}, lstMessages)
        ' renamed, created (with its key and its procedure), added, inserted, corrected through a join
        Assert.Equal({"tblAccountBureau.lngPKAccountBureau"}, Values("SELECT TABLE_NAME + '.' + COLUMN_NAME FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME IN ('tblAccountBureau', 'tblCredentialBureau') AND COLUMN_NAME LIKE 'lngPK%'"))
        Assert.Equal({"PRIMARY KEY"}, Values("SELECT CONSTRAINT_TYPE FROM INFORMATION_SCHEMA.TABLE_CONSTRAINTS WHERE TABLE_NAME = 'tblPastelMigratedCompany'"))
        Assert.Equal({"1"}, Values("SELECT COUNT(*) FROM SYS.OBJECTS WHERE TYPE = 'P' AND NAME = 'spxSelectInvoiceByInvoiceNumber'"))
        Assert.Equal({"bigint"}, Values("SELECT DATA_TYPE FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'tblCompany' AND COLUMN_NAME = 'lngWFKPortalRegistration'"))
        Assert.Equal({"2001 HMRC P32 Report rptReportHMRCRemittance.rdlc"}, Values("SELECT CONVERT(varchar, lngReportNumber) + ' ' + strReportName + ' ' + strReportFileName FROM tblReport WHERE lngReportNumber = 2001"))
        Assert.Equal({"21"}, Values("SELECT COUNT(*) FROM tblLUAEODeduction WHERE lngAEOType = 7"))
        Assert.Equal({"3"}, Values("SELECT lngPayStatus FROM tblPay"))
        ' the regular charges that the upgrade inserts under the old names are removed again
        Assert.Equal({"0"}, Values("SELECT COUNT(*) FROM tblLURegularCharge WHERE strName LIKE 'Payroll Processing (%'"))

        Execute("INSERT INTO tblReport (strReportName) VALUES ('Automated Payment List')")
        Dim lstLayout = Layout()
        Assert.Equal(0, Start(lstMessages))
        Dim lstAfter = Layout()
        Assert.Equal(lstLayout, lstAfter)
        ' an automated payment list, once there, is made a type 2 report of category 3; the P32 report (no list on the first run) keeps its own
        Assert.Equal({"2 2", "2 3"}, Values("SELECT CONVERT(varchar, lngEnumReportType) + ' ' + CONVERT(varchar, lngenmReportCategory) FROM tblReport WHERE strReportName IN ('HMRC P32 Report', 'Automated Payment List') ORDER BY lngPKReport"))
    End Sub

    <Fact>
    Public Sub AnInvoiceEnteredAfterTheFirstRunOutlastsTheSecond()
        Dim lstMessages As List(Of String) = Nothing
        Assert.Equal(0, Start(lstMessages))
        Execute("INSERT INTO tblInvoice (strInvoiceNumber) VALUES ('INV1')",
                "INSERT INTO tblInvoiceItem (lngFKInvoice, strName) VALUES (@@IDENTITY, 'Payroll')")

        ' the rerun's version-gated DROP TABLE tblInvoice is refused: tblInvoiceItem's key references it
        Assert.Equal(0, Start(lstMessages))
        Assert.Equal({"INV1 Payroll"}, Values("SELECT strInvoiceNumber + ' ' + strName FROM tblInvoice INNER JOIN tblInvoiceItem ON lngFKInvoice = lngPKInvoice"))
    End Sub

    <Fact>
    Public Sub AStatementThatFailsIsShownAndTheUpgradeStopsThere()
        Dim lstMessages As List(Of String) = Nothing
        Execute("CREATE TABLE tblAccountBureau (lngPKAccountBureau int NOT NULL)")

        Assert.Equal(1, Start(lstMessages))
        ' Mono's client gives the server's one error message twice, on two lines.
        Assert.Equal(2, lstMessages.Count)
        Assert.StartsWith("Error: The new name 'tblAccountBureau' is already in use as a object name and would cause a duplicate that is not permitted.", lstMessages(0))
        Assert.Equal("The upgrade of the database payroll did not finish.", lstMessages(1))
        Assert.Empty(Values("SELECT TABLE_NAME FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'tblPastelMigratedCompany'"))
    End Sub

    <Fact>
    Public Sub TheUpgradeFinishesUnderAMonthFirstCulture()
        Dim lstMessages As List(Of String) = Nothing
        Dim objCulture = Threading.Thread.CurrentThread.CurrentCulture
        Try
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")
            Assert.Equal(0, Start(lstMessages))
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = objCulture
        End Try
        Assert.Equal({"The database payroll has been upgraded to 2016/17."}, lstMessages)
    End Sub

End Class
