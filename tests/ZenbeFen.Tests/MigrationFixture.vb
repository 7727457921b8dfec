Imports System.Data.SqlClient
Imports System.IO
Imports StandIn
Imports Xunit

''' <summary>
''' Two payroll databases on the SQL Server stand-in, both made from database/payroll/: PAYROLL1516,
''' the source, with two companies (Alpha Ltd paid monthly, Beta Ltd weekly, each with an address,
''' a month, week, two-week and four-week calendar, an employee with NI number, birth date, address
''' and gender, a pay, an AE pension fund and link with percentages and an AE history row) and the
''' system-wide and work-management rows (a user with first and last name); PAYROLL1617, the
''' target, with its look-ups and the 2016/17 periods. The program's Datafiles\payroll.ini points at
''' the target and its DatabasePath; the target's configuration names the source folder, whose
''' payroll.ini points at the source. Both folders hold the stand-in's database files under the .mdf
''' names CheckFiles looks for.
''' </summary>
Public Class MigrationFixture
    Implements IDisposable

    Public ReadOnly StandIn As New StandInServer("PAYROLL1516=payroll", "PAYROLL1617=payroll")
    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    ''' <summary>
    ''' This ends with a separator because file names are appended to it directly, as in Link,
    ''' WriteIni and the CheckTheFiles scenario. Tests also compare it as text with the folder the
    ''' program shows.
    ''' </summary>
    Public ReadOnly SourceFolder As String = Path.Combine(Folder, "PAYROLL1516", "Datafiles") & Path.DirectorySeparatorChar

    Public Sub New()
        Dim strTargetFolder As String = Path.Combine(Folder, "PAYROLL1617") & Path.DirectorySeparatorChar
        Directory.CreateDirectory(SourceFolder)
        Directory.CreateDirectory(strTargetFolder)
        ' This is the Datafiles folder under the test's base directory, shared by every fixture.
        ' Each new fixture rewrites its payroll.ini there, which is one reason the migration
        ' classes run one at a time.
        Directory.CreateDirectory(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Datafiles"))
        Link(Path.Combine(StandIn.DataFolder, "payroll1516.sqlite"), SourceFolder & "PAYROLL1516.mdf")
        Link(Path.Combine(StandIn.DataFolder, "payroll1617.sqlite"), strTargetFolder & "PAYROLL1617.mdf")
        ' Only the target's ini carries a DatabasePath line. The source ini gets an empty last
        ' line in its place.
        WriteIni(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Datafiles", "payroll.ini"), "PAYROLL1617.mdf", "DatabasePath=" & strTargetFolder)
        WriteIni(SourceFolder & "payroll.ini", "PAYROLL1516.mdf", "")

        ' Both databases get the same look-ups in the same order, so their keys match and source
        ' foreign keys stay valid in the target. Later inserts rely on this order: pay frequency
        ' Monthly is 1 and Weekly 2, tax year 2015-2016 is 1 and 2016-2017 is 2, and user SVR is 1
        ' in each database.
        For Each strDatabase In {"PAYROLL1516", "PAYROLL1617"}
            Execute(strDatabase, "INSERT INTO tblVariant (strApplicationTitle, lngVariantType) VALUES ('Payroll 2015-2016', 1);
                INSERT INTO tblSection (strDescription, strSection) VALUES ('Main', 'MAIN');
                INSERT INTO tblLUPayFrequency (strPayFrequency) VALUES ('Monthly'), ('Weekly'), ('2-weekly'), ('4-weekly');
                INSERT INTO tblLUTaxYear (strTaxYear, lngSortOrder) VALUES ('2015-2016', 1), ('2016-2017', 2);
                INSERT INTO tblLUNICode (strNICode) VALUES ('A');
                INSERT INTO tblLUPaymentMethod (strPaymentMethod, lngSortOrder) VALUES ('BACS', 1);
                INSERT INTO tblLUPayrollStatus (strPayrollStatus, lngSortOrder) VALUES ('Active', 1);
                INSERT INTO tblLUPensionSchemeType (strDescription, lngSortOrder) VALUES ('Auto enrolment', 1);
                INSERT INTO tblLUTitle (lngSortOrder, strTitle) VALUES (1, 'Mr');
                INSERT INTO tblLUBACSFileFormat (strBACSFileFormat) VALUES ('Standard 18');
                INSERT INTO tblDefaultCompany (lngFKLUPayFrequency) VALUES (1);
                INSERT INTO tblReport (blnPayslipReport, lngReportNumber, strReportName) VALUES (1, 1, 'Payslip');
                INSERT INTO tblUser (blnSupervisor, strUserName) VALUES (1, 'SVR')")
        Next

        ' strMigrationPath points the target at the source folder, whose payroll.ini names
        ' PAYROLL1516.
        Execute("PAYROLL1617", "INSERT INTO tblConfiguration (lngFKVariant, strMigrationPath) VALUES (1, @p0)", SourceFolder)
        ' Twelve months and 53 weeks of 2016-2017 (tax year 2) start on 6 April 2016. For example,
        ' month 12 starts on 6 March 2017 and week 53 on 5 April 2017 (6 April 2016 plus 364
        ' days).
        For intPeriod = 1 To 53
            If intPeriod <= 12 Then
                Execute("PAYROLL1617", "INSERT INTO tblPeriodMonth (lngFKLUTaxYear, lngMonthNumber, dtmMonthStartDate, dtmPayDate) VALUES (2, @p0, @p1, @p1)", intPeriod, New Date(2016, 4, 6).AddMonths(intPeriod - 1))
            End If
            Execute("PAYROLL1617", "INSERT INTO tblPeriodWeek (lngFKLUTaxYear, lngWeekNumber, dtmWeekStartDate, dtmPayDate) VALUES (2, @p0, @p1, @p1)", intPeriod, New Date(2016, 4, 6).AddDays(7 * (intPeriod - 1)))
        Next

        ' These system-wide rows exist only in the source. JOE is inserted after SVR, so he is
        ' user 2, which is the user the resource schedule points to. The account points to
        ' credential 1.
        Execute("PAYROLL1516", "INSERT INTO tblConfiguration (lngFKVariant) VALUES (1);
            INSERT INTO tblRegistration (dtmLicenseExpiryDate, strRegistrationName, strRegistrationPINGroup1, strRegistrationPINGroup2, strRegistrationPINGroup3) VALUES ('20170430', 'Demonstration', '0000', '000000', '000000');
            INSERT INTO tblUser (blnSupervisor, strUserName, strFirstName, strLastName) VALUES (0, 'JOE', 'Joe', 'Bloggs');
            INSERT INTO tblContact (lngFKLUTitle, strSurname) VALUES (1, 'Payroll contact');
            INSERT INTO tblTaxDistrict (strTaxDistrict, strDescription) VALUES ('123', 'Leeds');
            INSERT INTO tblCredential (strUsername, strPassword) VALUES ('gateway', 'secret');
            INSERT INTO tblAccount (lngFKCredential, lngenmAccountType, strIdentifier) VALUES (1, 1, 'HMRC-1');
            INSERT INTO tblBureau (strBureauName) VALUES ('North bureau');
            INSERT INTO tblResourceSchedule (lngFKUser) VALUES (2)")
        ' The PK values assume the companies get keys 1 and 2 in this order. Frequency 1 is
        ' Monthly and 2 is Weekly, matching the look-up order.
        For Each objCompany In {New With {.PK = 1, .Name = "Alpha Ltd", .Client = "A001", .Frequency = 1},
                                New With {.PK = 2, .Name = "Beta Ltd", .Client = "B001", .Frequency = 2}}
            ' Every other foreign key is 1, the single row of each look-up, contact, tax district,
            ' bureau and payslip report.
            Execute("PAYROLL1516", "INSERT INTO tblCompany (strCompanyName, strClientNumber, lngFKSection, lngFKLUPayFrequency, lngFKLUNICode, lngFKLUPaymentMethod,
                lngFKContact, lngFKContactBureau, lngFKTaxDistrict, lngFKLUBACSFileFormat, lngFKPayslipReport, lngFontSize, dtmCessationDate, dtmLastDateOfReportedInactivity, strAddress1, lngMonthlyPostponement)
                VALUES (@p0, @p1, 1, @p2, 1, 1, 1, 1, 1, 1, 1, 10, '18000101', '18000101', '1 High Street', 3)", objCompany.Name, objCompany.Client, objCompany.Frequency)
            For intMonth = 1 To 12
                ' Month n runs from 6 April 2015 plus n-1 months to 5 May 2015 plus n-1 months and
                ' is paid on the 28th of its start month. For example, month 12 runs from 6 March
                ' to 5 April 2016 and is paid on 28 March 2016.
                Execute("PAYROLL1516", "INSERT INTO tblCompanyMonth (lngFKCompany, lngMonthNumber, dtmMonthStartDate, dtmMonthEndDate, dtmPayDate) VALUES (@p0, @p1, @p2, @p3, @p4)",
                        objCompany.PK, intMonth, New Date(2015, 4, 6).AddMonths(intMonth - 1), New Date(2015, 5, 5).AddMonths(intMonth - 1), New Date(2015, 4, 28).AddMonths(intMonth - 1))
            Next
            ' Each calendar covers 364 days (52×7, 26×14, 13×28) from 6 April 2015. Because 2016
            ' is a leap year, the last period of each ends on 3 April 2016.
            For Each objCalendar In {New With {.Table = "tblCompanyWeek", .Count = 52, .Days = 7}, New With {.Table = "tblCompanyTwoWeek", .Count = 26, .Days = 14},
                                     New With {.Table = "tblCompanyFourWeek", .Count = 13, .Days = 28}}
                For intWeek = 1 To objCalendar.Count
                    Dim dtmStart As Date = New Date(2015, 4, 6).AddDays(objCalendar.Days * (intWeek - 1))
                    ' The end date is the start date plus Days-1, and @p3 is used again as the pay
                    ' date. For example, week 1 runs from 6 to 12 April 2015 and is paid on 12
                    ' April.
                    Execute("PAYROLL1516", "INSERT INTO " & objCalendar.Table & " (lngFKCompany, lngWeekNumber, dtmWeekStartDate, dtmWeekEndDate, dtmPayDate) VALUES (@p0, @p1, @p2, @p3, @p3)",
                            objCompany.PK, intWeek, dtmStart, dtmStart.AddDays(objCalendar.Days - 1))
                Next
            Next
            ' @p0 stands for the employee, pension fund and pay keys as well as the company key.
            ' This holds only while each company inserts exactly one of each, in company order.
            ' The employee takes the company's frequency, and staff numbers come out as "101" and
            ' "201". The pay is in tax year 1, with tax and pay period 12, paid on 28 March 2016.
            Execute("PAYROLL1516", "INSERT INTO tblPensionFund (lngFKCompany, strPensionFundName, dblEePercentage, dblErPercentage) VALUES (@p0, @p1, 5, 3);
                INSERT INTO tblEmployee (lngFKCompany, lngFKLUPayFrequency, lngFKLUNICode, lngFKLUPaymentMethod, lngFKLUPayrollStatus, lngFKLUTitle, strSurname, strForenames, strStaffNo, strCurTaxCode, blnQPayMode, dtmJoinDate,
                    strNINumber, dtmDOB, strAddress1, strPostcode, lngGender) VALUES (@p0, @p2, 1, 1, 1, 1, @p3, 'John', @p4, '1060L', 1, '20140501', 'AB123456C', '19800215', '2 Low Road', 'LS2 2BB', 1);
                INSERT INTO tblEmployeePensionFund (lngFKEmployee, lngFKPensionFund, lngFKLUPensionSchemeType, blnAEPension, blnLimits, dblEePercent, dblErPercent) VALUES (@p0, @p0, 1, 1, 1, 5, 3);
                INSERT INTO tblAutoEnrolHistory (lngFKEmployee, lngAutoEnrolType, dtmTypeDate, dtmCreated, dtmModified) VALUES (@p0, 0, '20160106', '20160106', '20160106');
                INSERT INTO tblPay (lngFKEmployee, lngFKCompany, lngFKLUPayFrequency, lngFKLUTaxYear, lngTaxWM, lngPayWM, dblGrossPay, dblNetPay, dtmPayDate) VALUES (@p0, @p0, @p2, 1, 12, 12, 1500, 1200, '20160328')",
                objCompany.PK, objCompany.Name & " AE pension", objCompany.Frequency, "Smith" & objCompany.PK, objCompany.PK & "01")
        Next
    End Sub

    ''' <summary>Runs SQL with values @p0, @p1, … on one of the two databases; returns the first value it selects.</summary>
    Public Function Execute(ByVal vstrDatabase As String, ByVal vstrSQL As String, ByVal ParamArray vobjValues() As Object) As Object
        ' Every call opens its own connection, so no call depends on another's state.
        Using cnn As New SqlConnection(StandIn.ConnectionString(vstrDatabase))
            Using cmd As New SqlCommand(vstrSQL, cnn)
                For intValue = 0 To vobjValues.Length - 1
                    ' Values are bound by position as @p0, @p1 and so on. AddWithValue takes the
                    ' SQL type from the .NET value, so Date and Integer arguments arrive as
                    ' datetime and int.
                    cmd.Parameters.AddWithValue("@p" & intValue, vobjValues(intValue))
                Next
                cnn.Open()
                ' ExecuteScalar returns the first column of the first row, or Nothing when there
                ' is no row, as with a plain INSERT.
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Starts the program at modMain.Main, as its users do, in an application domain of its own whose
    ''' entry is ZenbeFen.exe, so that the program finds its folder (My.Application.Info) where the
    ''' tests put its Datafiles. vobjScenario acts on the main window there; it comes back with what it
    ''' saw.
    ''' </summary>
    Public Function Run(Of T As Scenario)(ByVal vobjScenario As T) As T
        ' A fresh application domain gives the program new static state, such as gobjGlobalData,
        ' for each Run, while sharing the base directory that holds ZenbeFen.exe and Datafiles.
        Dim objDomain As AppDomain = AppDomain.CreateDomain("ZenbeFen", Nothing, New AppDomainSetup With {.ApplicationBase = AppDomain.CurrentDomain.BaseDirectory})
        ' The driver is created inside the new domain and reached from here through the unwrapped
        ' handle.
        Dim objDriver As ProgramDriver = CType(objDomain.CreateInstanceAndUnwrap(GetType(ProgramDriver).Assembly.FullName, GetType(ProgramDriver).FullName), ProgramDriver)
        ' The scenario classes are Serializable, so what comes back is a copy filled in within the
        ' program's domain. Callers must read results from the returned object, not from the one
        ' they passed in.
        Return CType(objDriver.Run(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ZenbeFen.exe"), vobjScenario), T)
    End Function

    Private Sub WriteIni(ByVal vstrFile As String, ByVal vstrDatabaseName As String, ByVal vstrMore As String)
        File.WriteAllLines(vstrFile, {"[Database]", "Datasource=127.0.0.1," & StandIn.Port, "DatabaseName=" & vstrDatabaseName, "UserID=sa", vstrMore})
    End Sub

    Private Shared Sub Link(ByVal vstrFile As String, ByVal vstrLink As String)
        ' ln -sf replaces any earlier link of the same name. The wait ensures the link exists
        ' before the ini files and inserts that follow.
        Using objLink As Process = Process.Start(New ProcessStartInfo("ln", "-sf """ & vstrFile & """ """ & vstrLink & """") With {.UseShellExecute = False})
            objLink.WaitForExit()
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        StandIn.Dispose()
        Directory.Delete(Folder, True)
    End Sub

End Class

''' <summary>
''' Every class marked Collection("migration") runs one after another, because each one's fixture
''' rewrites the shared Datafiles\payroll.ini. There is no collection fixture, so each class still
''' gets its own databases.
''' </summary>
<CollectionDefinition("migration")>
Public Class MigrationCollection
End Class
