Imports System.Data.SqlClient
Imports System.Runtime.CompilerServices
Imports Xunit

''' <summary>
''' The migration utility's source side: each entity kind 003 reads comes back from the 2015/16
''' database through clsQTACBL by key, by foreign key and as a list, and the typed selectors
''' return the rows they name, in order.
''' </summary>
<Collection("source database")>
Public Class SourceEntityTests

    Private ReadOnly mobjDB As SourceDatabaseFixture
    Private ReadOnly mobjQTACBL As clsQTACBL

    Public Sub New(ByVal fixture As SourceDatabaseFixture)
        mobjDB = fixture
        ' Every test works through the fixture's one open connection.
        mobjQTACBL = fixture.QTACBL
    End Sub

    <Fact>
    Public Sub EntitiesComeBackByKeyWithTheirValues()
        Dim colCompanys As clsCompanys = Nothing
        ' A Nothing collection passed here comes back filled, one row by key, as item 1.
        Assert.True(mobjQTACBL.QGoldSelectEntity("Company", mobjDB.Keys("Acme"), colCompanys))
        Assert.Equal(1, colCompanys.Count)
        With colCompanys(1)
            Assert.Equal(New Object() {mobjDB.Keys("Acme"), "Acme Ltd", "AC01", "M", 1, #3/31/2016#},
                         New Object() {.PKCompany, .CompanyName, .ClientNumber, .PayFreqMigrated, .MigrationToNextTaxYear, .CessationDate})
        End With

        Dim colEmployees As New clsEmployees
        Assert.True(mobjQTACBL.QGoldSelectEntity("Employee", mobjDB.Keys("Smith"), colEmployees))
        With colEmployees.Item(1)
            ' NewTaxCode was never inserted and is expected back as an empty string.
            Assert.Equal(New Object() {"Smith", "0001", "1100L", mobjDB.Keys("LUNICode"), 2, 3.5, ""},
                         New Object() {.Surname, .StaffNo, .CurTaxCode, .FKLUNICode, .CalculationType, .BFHolidayCreditsAccrued, .NewTaxCode})
        End With

        Dim colPensionFunds As New clsPensionFunds
        Assert.True(mobjQTACBL.QGoldSelectEntity("PensionFund", mobjDB.Keys("PensionFund"), colPensionFunds))
        With colPensionFunds(1)
            Assert.Equal(New Object() {"Acme NEST", 7, 9}, New Object() {.PensionFundName, .FKAEGroup, .FKPaymentSource})
        End With

        Dim colVariants As New clsVariants
        Assert.True(mobjQTACBL.QGoldSelectEntity("Variant", mobjDB.Keys("Variant"), colVariants))
        Assert.Equal("Payroll", colVariants(1).ApplicationTitle)

        ' A key with no row: False, and the collection stays empty.
        colCompanys = New clsCompanys
        ' The fresh collection shows that a missed key leaves it empty rather than holding an
        ' earlier result.
        Assert.False(mobjQTACBL.QGoldSelectEntity("Company", 999, colCompanys))
        Assert.Equal(0, colCompanys.Count)
    End Sub

    <Fact>
    Public Sub EntitiesComeBackByForeignKeyInKeyOrder()
        Dim colEmployees As New clsEmployeesForCompanys
        Assert.True(mobjQTACBL.QGoldSelectEntityByFK("Employee", "Company", mobjDB.Keys("Acme"), colEmployees, ""))
        ' Brown belongs to the other company and is left out; Smith comes before Jones because his
        ' key is lower.
        Assert.Equal({"Smith", "Jones"}, colEmployees.CollectionObj.Cast(Of clsEmployee).Select(Function(e) e.Surname))

        Dim colEmployeePensionFunds As clsEmployeePensionFunds = Nothing
        Assert.True(mobjQTACBL.QGoldSelectEntityByFK("EmployeePensionFund", "Employee", mobjDB.Keys("Smith"), colEmployeePensionFunds))
        With colEmployeePensionFunds(1)
            Assert.Equal(New Object() {mobjDB.Keys("PensionFund"), True, #4/5/2017#}, New Object() {.FKPensionFund, .Limits, .PensionEndDate})
        End With

        Dim colPays As New clsPays
        ' Keys("Employee") is Brown, the last employee inserted, who has no pays, so the call
        ' gives False.
        Assert.False(mobjQTACBL.QGoldSelectEntityByFK("Pay", "Employee", mobjDB.Keys("Employee"), colPays, ""))
    End Sub

    <Fact>
    Public Sub InvoicesKeptFromTheirCollectionOutliveTheCollectionObject()
        Using cnn As New SqlConnection(mobjDB.StandIn.ConnectionString("payroll1516"))
            cnn.Open()
            Using cmd As New SqlCommand("INSERT INTO tblInvoice (lngFKCompany, lngFKCustomer) VALUES (@P0, 1); INSERT INTO tblInvoice (lngFKCompany, lngFKCustomer) VALUES (@P0, 2)", cnn)
                ' Two invoices for the other company, with customers 1 and 2, put in before the
                ' selection.
                cmd.Parameters.AddWithValue("@P0", mobjDB.Keys("Other"))
                cmd.ExecuteNonQuery()
            End Using
        End Using

        ' The helper is not inlined, so its clsInvoices is out of reach once it returns and the
        ' forced collection can finalize it.
        Dim colInvoice As Collection = InvoicesOfCompany(mobjDB.Keys("Other"))
        ' The clsInvoices that held them is gone; its finalizer runs and leaves them be.
        GC.Collect()
        GC.WaitForPendingFinalizers()
        Assert.Equal({1, 2}, colInvoice.Cast(Of clsInvoice).Select(Function(i) i.FKCustomer))
    End Sub

    <MethodImpl(MethodImplOptions.NoInlining)>
    Private Function InvoicesOfCompany(ByVal vlngPKCompany As Integer) As Collection
        Dim colInvoices As clsInvoices = Nothing
        Assert.True(mobjQTACBL.QGoldSelectEntityByFK("Invoice", "Company", vlngPKCompany, colInvoices, ""))
        Return colInvoices.CollectionObj
    End Function

    <Fact>
    Public Sub ListsHoldEveryRowOfTheSystemWideEntities()
        Dim colConfigurations As New clsConfigurations
        ' As modMain.vb:810 calls it, the fourth argument left out; a key-field selection still
        ' gives the other fields (modProcessing.LastYearPayLookupsAndConfiguration.vb:467 reads FKVariant).
        Assert.True(mobjQTACBL.QGoldSelectEntities("Configuration", clsQTACBL.QGoldFieldSelectionEnum.qgEntitySelectionFieldsPK, colConfigurations, , clsQTACBL.QGoldSortOrderEnum.qgNoOrder))
        With colConfigurations(1)
            Assert.Equal(New Object() {mobjDB.Keys("Variant"), True, "C:\P45"}, New Object() {.FKVariant, .ClientCodeSet, .EP45FolderPath})
        End With

        Dim colRegistrations As New clsRegistrations
        ' Each list call names a different QGoldFieldSelectionEnum member, and each is expected to
        ' fill the fields asserted.
        Assert.True(mobjQTACBL.QGoldSelectEntities("Registration", clsQTACBL.QGoldFieldSelectionEnum.gintGOLD_ALL, colRegistrations, Nothing, clsQTACBL.QGoldSortOrderEnum.gintGOLD_SORT_NONE))
        With colRegistrations(1)
            ' The PIN groups stay strings, so "0012" keeps its leading zeros.
            Assert.Equal(New Object() {"1000", "0012", #4/30/2017#}, New Object() {.RegistrationPINGroup1, .RegistrationPINGroup2, .LicenseExpiryDate})
        End With

        Dim colLUNICodes As New clsLUNICodes
        Assert.True(mobjQTACBL.QGoldSelectEntities("LUNICode", clsQTACBL.QGoldFieldSelectionEnum.AllFields, colLUNICodes))
        ' Codes come back in insertion order, A then C.
        Assert.Equal({"A", "C"}, colLUNICodes.CollectionObj.Cast(Of clsLUNICode).Select(Function(n) n.NICode))

        Dim colLUTitles As New clsLUTitles
        Assert.True(mobjQTACBL.QGoldSelectEntities("LUTitle", clsQTACBL.QGoldFieldSelectionEnum.QGoldFieldSelectionList, colLUTitles))
        With colLUTitles(1)
            ' Modifiable, stored as 1, comes back True.
            Assert.Equal(New Object() {"Mrs", 2, True, 2}, New Object() {.Title, .SortOrder, .Modifiable, .Gender})
        End With
    End Sub

    <Fact>
    Public Sub CompanySelectorsReturnThatCompanysRowsInOrder()
        Dim colDepartments As New clsDepartments
        Dim colDivisions As New clsDivisions
        Dim colLocations As New clsLocations
        Dim colAdditions As New clsAdditionDeductions
        Dim colDeductions As New clsAdditionDeductions
        Assert.True(mobjQTACBL.QGoldSelectDepartmentsForCompany(mobjDB.Keys("Acme"), colDepartments))
        Assert.True(mobjQTACBL.QGoldSelectDivisionsForCompany(mobjDB.Keys("Acme"), colDivisions))
        Assert.True(mobjQTACBL.QGoldSelectLocationsForCompany(mobjDB.Keys("Acme"), colLocations))
        Assert.True(mobjQTACBL.QGoldSelectAdditionsForCompany(mobjDB.Keys("Acme"), colAdditions))
        Assert.True(mobjQTACBL.QGoldSelectDeductionsForCompany(mobjDB.Keys("Acme"), colDeductions))

        Assert.Equal({"Sales", "Admin"}, colDepartments.CollectionObj.Cast(Of clsDepartment).Select(Function(d) d.DepartmentName))
        Assert.Equal({"Div Sales", "Div Admin"}, colDivisions.CollectionObj.Cast(Of clsDivision).Select(Function(d) d.DivisionName))
        Assert.Equal({"Loc Sales", "Loc Admin"}, colLocations.CollectionObj.Cast(Of clsLocation).Select(Function(l) l.LocationName))
        ' Additions and deductions split on blnAddition: Bonus was inserted with 1 and Loan with
        ' 0.
        Assert.Equal({"Bonus"}, colAdditions.CollectionObj.Cast(Of clsAdditionDeduction).Select(Function(a) a.Description))
        Assert.Equal({"Loan"}, colDeductions.CollectionObj.Cast(Of clsAdditionDeduction).Select(Function(a) a.Description))
    End Sub

    <Fact>
    Public Sub EmployeeSelectorsSplitAdditionsFromDeductions()
        Dim colAdds As New clsEmployeeAdditionDeductions
        Dim colDeds As New clsEmployeeAdditionDeductions
        Dim colPensionFunds As New clsEmployeePensionFunds
        Assert.True(mobjQTACBL.QGoldSelectEmployeeAdditions(mobjDB.Keys("Smith"), colAdds))
        Assert.True(mobjQTACBL.QGoldSelectEmployeeDeductions(mobjDB.Keys("Smith"), colDeds))
        Assert.True(mobjQTACBL.QGoldSelectEmployeePensionFunds(mobjDB.Keys("Smith"), colPensionFunds))

        ' Smith's Loan row, inserted first, appears only among the deductions; values come back as
        ' Double, hence 100.0.
        Assert.Equal(New Object() {1, mobjDB.Keys("Bonus"), 100.0}, New Object() {colAdds.Count, colAdds(1).FKAdditionDeduction, colAdds(1).Value})
        Assert.Equal(New Object() {1, mobjDB.Keys("Loan"), 25.0}, New Object() {colDeds.Count, colDeds(1).FKAdditionDeduction, colDeds(1).Value})
        Assert.Equal(1, colPensionFunds.Count)
    End Sub

    <Fact>
    Public Sub PaySelectorsReturnTheEmployeesPaysAndTheirRows()
        Dim colPays As New clsPays
        Assert.True(mobjQTACBL.QGoldSelectPayForEmployee(mobjDB.Keys("Smith"), colPays))
        ' Pays come back in date order, including the 2016 leap day.
        Assert.Equal({#1/31/2016#, #2/29/2016#}, colPays.CollectionObj.Cast(Of clsPay).Select(Function(p) p.PayDate))
        Assert.Equal(New Object() {1500.5, 160.0}, New Object() {colPays(2).GrossPay, colPays(2).BasicHrs})

        Dim colPayNIs As New clsPayNIs
        Dim colPayAddDeds As New clsPayAdditionDeductions
        ' colPays(2) is the February pay, whose NI and addition rows are read next.
        Assert.True(mobjQTACBL.QGoldSelectPayNIs(colPays(2).PKPay, colPayNIs))
        Assert.True(mobjQTACBL.QGoldSelectPayAdditionDeductions(colPays(2).PKPay, colPayAddDeds))
        Assert.Equal(New Object() {1, 1500.5}, New Object() {colPayNIs.Count, colPayNIs(1).NIGrs})
        Assert.Equal(New Object() {1, 100.0, 4.0}, New Object() {colPayAddDeds.Count, colPayAddDeds(1).Amount, colPayAddDeds(1).NumberOfHours})

        ' The collection comes first here, as modProcessing.EmployeeAddDedsPensionsCostingsAndPayHistory.vb:571 calls it.
        Dim colPayHistorys As New clsPayHistorys
        Assert.True(mobjQTACBL.QGoldSelectPayHistoryByEmployee(colPayHistorys, mobjDB.Keys("Smith")))
        Assert.Equal({4, 4}, colPayHistorys.CollectionObj.Cast(Of clsPayHistory).Select(Function(h) h.FKPayFrequency))
    End Sub

    ''' <summary>What 003's clsCompanyPensionFundDetail holds.</summary>
    Public Class PensionFundDetail
        Public Property NESTEmployerRef As String
        ''' <summary>
        ''' Long, so the values read back compare with the 7L and 9L below; a boxed Integer would
        ''' not equal a boxed Long.
        ''' </summary>
        Public Property FKAEGroup As Long
        Public Property FKPaymentSource As Long
    End Class

    <Fact>
    Public Sub PensionFundDetailComesFromTheCompanysFundAndItsBeneficiary()
        Dim objDetail As New PensionFundDetail
        Assert.True(mobjQTACBL.QGoldSelectCompanyPensionFundDetailByEmployerRef(mobjDB.Keys("Acme"), mobjDB.Keys("PensionFund"), objDetail))
        Assert.Equal(New Object() {"EMP123", 7L, 9L}, New Object() {objDetail.NESTEmployerRef, objDetail.FKAEGroup, objDetail.FKPaymentSource})

        ' Another company's key finds nothing and leaves the detail as it was.
        objDetail = New PensionFundDetail
        ' The fund belongs to the first company, so the other company's key finds no row.
        Assert.False(mobjQTACBL.QGoldSelectCompanyPensionFundDetailByEmployerRef(mobjDB.Keys("Other"), mobjDB.Keys("PensionFund"), objDetail))
        Assert.Null(objDetail.NESTEmployerRef)
    End Sub

    <Fact>
    Public Sub OpeningADatabaseTheServerDoesNotHoldReturnsFalse()
        Dim objQTACBL As New clsQTACBL
        ' A database name the server does not hold gives False rather than an exception.
        Assert.False(objQTACBL.QGoldOpenConnection("missing1516.mdf", "", "", "", "127.0.0.1," & mobjDB.StandIn.Port, "", "", "15"))
    End Sub

End Class
