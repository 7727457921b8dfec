Imports System.Data.SqlClient
Imports StandIn
Imports Xunit

''' <summary>
''' Starts the SQL Server stand-in once for the run with a 2015/16 database, payroll1516, made from
''' database/payroll/, holds two companies' records in it, and opens RALNOVEL's clsQTACBL on it
''' with the arguments 003 passes (database file name with .mdf, placeholder password and provider).
''' </summary>
Public NotInheritable Class SourceDatabaseFixture
    Implements IDisposable

    Public ReadOnly StandIn As New StandInServer("payroll1516=payroll")
    ''' <summary>
    ''' One connection object for every test in the collection; the constructor opens it last, after
    ''' the rows exist, and Dispose closes it.
    ''' </summary>
    Public ReadOnly QTACBL As New clsQTACBL
    ''' <summary>
    ''' Holds the latest identity per entity name; each Insert overwrites it, so a key needed later
    ''' is copied under its own name, e.g. Smith, Bonus and Loan.
    ''' </summary>
    Public ReadOnly Keys As New Dictionary(Of String, Integer)

    Public Sub New()
        Using cnn As New SqlConnection(StandIn.ConnectionString("payroll1516"))
            cnn.Open()
            Insert(cnn, "Variant", "lngVariantType, strApplicationTitle", "1, 'Payroll'")
            ' Configuration takes the Variant key just stored, so Variant must be inserted first.
            Insert(cnn, "Configuration", "lngFKVariant, strVersion, blnClientCodeSet, strEP45FolderPath", $"{Keys("Variant")}, '15.0.54', 1, 'C:\P45'")
            Insert(cnn, "Registration", "strRegistrationName, dtmLicenseExpiryDate, strRegistrationPINGroup1, strRegistrationPINGroup2", "'Demo', '20170430', '1000', '0012'")
            Insert(cnn, "LUNICode", "strNICode", "'A'")
            ' Keys("LUNICode") now holds code 'C', the one Smith and his PayNI rows get.
            Insert(cnn, "LUNICode", "strNICode", "'C'")
            Insert(cnn, "LUTitle", "strTitle, lngSortOrder, blnModifiable, lngGender", "'Mrs', 2, 1, 2")
            Insert(cnn, "Company", "strCompanyName, strClientNumber, strPayFreqMigrated, lngMigrationToNextTaxYear, dtmCessationDate", "'Acme Ltd', 'AC01', 'M', 1, '20160331'")
            Dim intAcme = Keys("Company")
            Insert(cnn, "Company", "strCompanyName", "'Other Ltd'")
            ' Both company keys are kept locally because Keys("Company") now points to Other.
            Dim intOther = Keys("Company")
            For Each strName In {"Sales", "Admin"}
                Insert(cnn, "Department", "lngFKCompany, strDepartmentName", $"{intAcme}, '{strName}'")
                Insert(cnn, "Division", "lngFKCompany, strDivisionName", $"{intAcme}, 'Div {strName}'")
                Insert(cnn, "Location", "lngFKCompany, strLocationName", $"{intAcme}, 'Loc {strName}'")
            Next
            Insert(cnn, "Department", "lngFKCompany, strDepartmentName", $"{intOther}, 'Elsewhere'")
            Insert(cnn, "Division", "lngFKCompany, strDivisionName", $"{intOther}, 'Elsewhere'")
            Insert(cnn, "Location", "lngFKCompany, strLocationName", $"{intOther}, 'Elsewhere'")
            Insert(cnn, "Employee", "lngFKCompany, strSurname, strStaffNo, strCurTaxCode, lngFKLUNICode, lngCalculationType, dblBFHolidayCreditsAccrued", $"{intAcme}, 'Smith', '0001', '1100L', {Keys("LUNICode")}, 2, 3.5")
            Keys("Smith") = Keys("Employee")
            Insert(cnn, "Employee", "lngFKCompany, strSurname, strStaffNo", $"{intAcme}, 'Jones', '0002'")
            ' Brown shares Smith's staff number in the other company, so selectors by company must
            ' keep them apart.
            Insert(cnn, "Employee", "lngFKCompany, strSurname, strStaffNo", $"{intOther}, 'Brown', '0001'")
            Insert(cnn, "AdditionDeduction", "lngFKCompany, blnAddition, strDescription", $"{intAcme}, 1, 'Bonus'")
            Keys("Bonus") = Keys("AdditionDeduction")
            Insert(cnn, "AdditionDeduction", "lngFKCompany, blnAddition, strDescription", $"{intAcme}, 0, 'Loan'")
            Keys("Loan") = Keys("AdditionDeduction")
            Insert(cnn, "EmployeeAdditionDeduction", "lngFKEmployee, lngFKAdditionDeduction, dblValue", $"{Keys("Smith")}, {Keys("Loan")}, 25")
            Insert(cnn, "EmployeeAdditionDeduction", "lngFKEmployee, lngFKAdditionDeduction, dblValue", $"{Keys("Smith")}, {Keys("Bonus")}, 100")
            Insert(cnn, "Beneficiary", "strBeneficiary, strNESTEmployerRef", "'NEST', 'EMP123'")
            ' The AE group 7 and payment source 9 are literal keys that the tests read back
            ' unchanged.
            Insert(cnn, "PensionFund", "lngFKCompany, lngFKBeneficiary, lngFKAEGroup, lngFKPaymentSource, strPensionFundName", $"{intAcme}, {Keys("Beneficiary")}, 7, 9, 'Acme NEST'")
            Insert(cnn, "EmployeePensionFund", "lngFKEmployee, lngFKPensionFund, blnLimits, dtmPensionEndDate", $"{Keys("Smith")}, {Keys("PensionFund")}, 1, '20170405'")
            ' Two month-end pays for Smith, each with its own NI and addition rows; after the loop
            ' Keys("Pay") is the 29 February pay.
            For Each strDate In {"20160131", "20160229"}
                Insert(cnn, "Pay", "lngFKEmployee, lngFKCompany, dtmPayDate, dblGrossPay, dblBasicHrs", $"{Keys("Smith")}, {intAcme}, '{strDate}', 1500.5, 160")
                Insert(cnn, "PayNI", "lngFKPay, lngFKLUNICode, dblNIGrs", $"{Keys("Pay")}, {Keys("LUNICode")}, 1500.5")
                Insert(cnn, "PayAdditionDeduction", "lngFKPay, lngFKAdditionDeduction, dblAmount, dblNumberOfHours", $"{Keys("Pay")}, {Keys("Bonus")}, 100, 4")
                Insert(cnn, "PayHistory", "lngFKEmployee, lngFKPayFrequency, dtmPayDate", $"{Keys("Smith")}, 4, '{strDate}'")
            Next
            Keys("Acme") = intAcme
            Keys("Other") = intOther
        End Using

        Assert.True(QTACBL.QGoldOpenConnection("payroll1516.mdf", "", "<DB_PASSWORD>", "Microsoft.Jet.OLEDB.4.0", "127.0.0.1," & StandIn.Port, "", "sa", "15"))
    End Sub

    ''' <summary>Inserts one row and keeps its key under the entity's name.</summary>
    Private Sub Insert(ByVal cnn As SqlConnection, ByVal strEntity As String, ByVal strColumns As String, ByVal strValues As String)
        ' SCOPE_IDENTITY gives a numeric value, so it is cast to int in SQL; the entity name gets
        ' the "tbl" prefix to make the table name.
        Using cmd As New SqlCommand($"INSERT INTO tbl{strEntity} ({strColumns}) VALUES ({strValues}); SELECT CAST(SCOPE_IDENTITY() AS int)", cnn)
            Keys(strEntity) = CInt(cmd.ExecuteScalar())
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The connection is closed before the server it points at is stopped.
        QTACBL.QGoldCloseConnection()
        StandIn.Dispose()
    End Sub

End Class

''' <summary>
''' Classes marked with this collection share one SourceDatabaseFixture and do not run in parallel
''' with each other.
''' </summary>
<CollectionDefinition("source database")>
Public Class SourceDatabaseCollection
    Implements ICollectionFixture(Of SourceDatabaseFixture)
End Class
