Option Strict Off
Option Explicit On

''' <summary>
''' Wraps the source (2015/16) database calls of the migration, as modTarget wraps the target's:
''' the connection through gobjQTACBLSource, and the selects that fill the source collections of
''' gobjGlobalData or the collection handed in. The work-management tables are read through CALDATIX,
''' whose data layer BELNETIX is pointed at the payroll.ini of the source folder when the connection
''' opens. Errors are re-raised to the caller.
''' </summary>
Module modSource

    ''' <summary>
    ''' Each public function performs one connection or read step against the source database and
    ''' returns a Boolean. Every one sends runtime errors to the same handler, which replaces an
    ''' application-title Source with the procedure name built from mstr_MODULE_NAME and then raises
    ''' the error again. OpenSourceConnection prepares what the later reads use: it refreshes the
    ''' settings on gobjGlobalData from the source payroll.ini and points BELNETIX at that folder,
    ''' and the CALDATIX readers near the end read through BELNETIX. Results kept on gobjGlobalData
    ''' either go into a newly assigned collection or into the existing one after it is cleared;
    ''' caller-supplied collections are passed straight through. SelectSourceLookupRecords runs the
    ''' lookup loaders in a fixed order.
    ''' </summary>
    Private Const mstr_MODULE_NAME As String = "modSource"

    ''' <summary>
    ''' Opens the source connection. The data source, connect string and user come from the payroll.ini
    ''' of the source folder, which may have changed since Initialise; BELNETIX, and CALDATIX through it,
    ''' read the same file. A failed open shows a warning and returns False.
    ''' </summary>
    Public Function OpenSourceConnection() As Boolean

        ' The handler below is the only reader of this name. It puts the name into Err.Source, so
        ' the caller's message names this step rather than the application.
        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".OpenSourceConnection"

        ' A failure while reading the ini values, opening, logging or showing the warning jumps to
        ' ErrLabel. The function therefore either returns a Boolean or raises.
        On Error GoTo ErrLabel

        Dim blnOK As Boolean
        ' The three Get calls share strValue. A value is copied onto gobjGlobalData only when its
        ' Get returns True, so a False result leaves the setting already held there in place
        ' rather than blanking it.
        Dim strValue As String = ""

        With gobjGlobalData
            ' TerminatePath's result is written back before any other use, because this one folder
            ' string locates payroll.ini three times, goes to BELNETIX and goes to the open call,
            ' and all of them must agree.
            .SourceFolder = TerminatePath(.SourceFolder)
            ' Worked case: GetDataSource returns True and GetConnectString returns False.
            ' SourceDataSource takes the new value, while SourceConnectionString keeps whatever
            ' Initialise or an earlier open stored.
            If GetDataSource(strValue, "payroll.ini", .SourceFolder) Then .SourceDataSource = strValue
            If GetConnectString(strValue, "payroll.ini", .SourceFolder) Then .SourceConnectionString = strValue
            If GetUserID(strValue, "payroll.ini", .SourceFolder) Then .SourceUserID = strValue
            ' This is set before the open, so the CALDATIX readers used by the Account, Bureau,
            ' Credential and activity selects look in this folder. It is assigned whether or not
            ' the open then succeeds.
            BELNETIX.clsConnection.INIFolder = .SourceFolder

            ' Every argument comes from gobjGlobalData. The database file, password and provider
            ' are not refreshed from payroll.ini here, so they are the values already held. The
            ' last argument is the fixed string shown.
            blnOK = gobjQTACBLSource.QGoldOpenConnection(.SourceDBFile, .SourceFolder, .SourceDBPassword, .SourceDBProvider, _
                .SourceDataSource, .SourceConnectionString, .SourceUserID, "15")

            ' The outcome is logged before any warning appears, so a failed open is recorded with
            ' the database file name in brackets.
            WriteToFile("Open Source Database Connection", blnOK, "[" & .SourceDBFile & "]")

            ' A failed open is shown to the user but not raised. Callers must therefore test the
            ' False result before running any select on gobjQTACBLSource.
            If Not blnOK Then
                MsgBox("Can't connect to the " & .SourceDBFile & " source database in " & .SourceFolder & ".", MsgBoxStyle.Exclamation, .ApplicationTitle)
            End If
        End With

        ' Reached only when nothing was raised; the result is the open call's Boolean unchanged.
        OpenSourceConnection = blnOK

        ' Without this exit, control would fall into ErrLabel and call Raise even though no error
        ' occurred.
        Exit Function

ErrLabel:

        ' Err() gives the current error. Its Number and Description are raised again unchanged, so
        ' the caller's handler sees the same error; only Source may be altered.
        With Err()
            ' UCase on both sides makes the match ignore case. When the error carries the
            ' application title, it becomes for example modSource.OpenSourceConnection. A Source
            ' that already names another component or procedure is kept, so the innermost named
            ' origin survives.
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            ' Raising from inside the active handler sends the error to the caller rather than
            ' back to ErrLabel, so the handler cannot loop.
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Closes the source connection.
    ''' </summary>
    Public Function CloseSourceConnection() As Boolean

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".CloseSourceConnection"

        On Error GoTo ErrLabel

        ' The function name doubles as the result variable and is read back on the next line. The
        ' log entry therefore shows exactly the value returned.
        CloseSourceConnection = gobjQTACBLSource.QGoldCloseConnection()
        ' If QGoldCloseConnection raises, this line is skipped and no close entry is logged; the
        ' error goes straight to ErrLabel.
        WriteToFile("Close Source Database Connection", CloseSourceConnection, "[" & gobjGlobalData.SourceDBFile & "]")

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            ' Close failures reach the caller with this procedure's name when their Source was the
            ' application title.
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Kept for callers, as FlushTargetCache: the source entity layer caches nothing.
    ''' </summary>
    Public Function FlushSourceCache() As Boolean

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".FlushSourceCache"

        On Error GoTo ErrLabel

        ' Nothing assigns FlushSourceCache before this exit, so the function returns the Boolean
        ' default, False, on every call.
        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Loads the departments of the source company into gobjGlobalData.SourceDepartments, a fresh collection.
    ''' </summary>
    Public Function SelectSourceCompanyDepartments(ByVal vlngPKCompany As Integer) As Boolean

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectSourceCompanyDepartments"

        On Error GoTo ErrLabel

        ' The new, empty collection replaces the old one before the select runs. Calling this for
        ' company 3 and then company 5 leaves only company 5's departments on gobjGlobalData. Any
        ' reference taken earlier still holds company 3's departments.
        gobjGlobalData.SourceDepartments = New RALNOVEL.clsDepartments
        ' The select fills the collection just assigned. If it raises, SourceDepartments stays as
        ' that empty collection rather than reverting to the previous company's.
        SelectSourceCompanyDepartments = gobjQTACBLSource.QGoldSelectDepartmentsForCompany(vlngPKCompany, gobjGlobalData.SourceDepartments)

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Loads the divisions of the source company into gobjGlobalData.SourceDivisions, a fresh collection.
    ''' </summary>
    Public Function SelectSourceCompanyDivisions(ByVal vlngPKCompany As Integer) As Boolean

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectSourceCompanyDivisions"

        On Error GoTo ErrLabel

        ' The replace-then-fill order is the same as for departments, so a failed read leaves
        ' SourceDivisions empty, not stale.
        gobjGlobalData.SourceDivisions = New RALNOVEL.clsDivisions
        ' The company-specific divisions select is used here, not the generic foreign-key select
        ' used for the GL codes.
        SelectSourceCompanyDivisions = gobjQTACBLSource.QGoldSelectDivisionsForCompany(vlngPKCompany, gobjGlobalData.SourceDivisions)

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Loads the locations of the source company into gobjGlobalData.SourceLocations, a fresh collection.
    ''' </summary>
    Public Function SelectSourceCompanyLocations(ByVal vlngPKCompany As Integer) As Boolean

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectSourceCompanyLocations"

        On Error GoTo ErrLabel

        ' Locations follow the departments and divisions pattern: a fresh collection, then the
        ' company-specific QGold select for the given company key.
        gobjGlobalData.SourceLocations = New RALNOVEL.clsLocations
        SelectSourceCompanyLocations = gobjQTACBLSource.QGoldSelectLocationsForCompany(vlngPKCompany, gobjGlobalData.SourceLocations)

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Loads the general ledger codes of the source company into gobjGlobalData.SourceCompanyGLs, a fresh collection.
    ''' </summary>
    Public Function SelectSourceCompanyGLs(ByVal vlngPKCompany As Integer) As Boolean

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectSourceCompanyGLs"

        On Error GoTo ErrLabel

        ' The entity and key names are passed as plain strings, so a misspelt "GeneralLedger" or
        ' "Company" is not caught at compile time.
        gobjGlobalData.SourceCompanyGLs = New RALNOVEL.clsGeneralLedgers
        ' Rows are selected by their Company foreign key equal to vlngPKCompany. No ordering
        ' column is named, so row order is whatever the select yields.
        SelectSourceCompanyGLs = gobjQTACBLSource.QGoldSelectEntityByFK("GeneralLedger", "Company", vlngPKCompany, gobjGlobalData.SourceCompanyGLs)

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Loads the pension funds of the source company into gobjGlobalData.SourceCompanyPensionFunds, a fresh collection.
    ''' </summary>
    Public Function SelectSourceCompanyPensionFunds(ByVal vlngPKCompany As Integer) As Boolean

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectSourceCompanyPensionFunds"

        On Error GoTo ErrLabel

        ' A new collection again. Code that kept the previous SourceCompanyPensionFunds reference
        ' across a company change still sees the old company's funds.
        gobjGlobalData.SourceCompanyPensionFunds = New RALNOVEL.clsPensionFunds
        ' Same generic foreign-key select as the GL codes, with "PensionFund" as the entity name.
        SelectSourceCompanyPensionFunds = gobjQTACBLSource.QGoldSelectEntityByFK("PensionFund", "Company", vlngPKCompany, gobjGlobalData.SourceCompanyPensionFunds)

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Loads the additions of the source company into gobjGlobalData.SourceAdds, a fresh collection.
    ''' </summary>
    Public Function SelectSourceCompanyAdds(ByVal vlngPKCompany As Integer) As Boolean

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectSourceCompanyAdds"

        On Error GoTo ErrLabel

        ' Additions and deductions share the clsAdditionDeductions type, but each gets its own new
        ' collection. SourceAdds and SourceDeds therefore never point at the same object.
        gobjGlobalData.SourceAdds = New RALNOVEL.clsAdditionDeductions
        ' A dedicated additions select is used rather than the generic foreign-key select, so the
        ' split between additions and deductions is decided by that call, not here.
        SelectSourceCompanyAdds = gobjQTACBLSource.QGoldSelectAdditionsForCompany(vlngPKCompany, gobjGlobalData.SourceAdds)

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Loads the deductions of the source company into gobjGlobalData.SourceDeds, a fresh collection.
    ''' </summary>
    Public Function SelectSourceCompanyDeds(ByVal vlngPKCompany As Integer) As Boolean

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectSourceCompanyDeds"

        On Error GoTo ErrLabel

        gobjGlobalData.SourceDeds = New RALNOVEL.clsAdditionDeductions
        ' The deductions counterpart of the additions select; if it raises, SourceDeds stays empty
        ' while SourceAdds is untouched.
        SelectSourceCompanyDeds = gobjQTACBLSource.QGoldSelectDeductionsForCompany(vlngPKCompany, gobjGlobalData.SourceDeds)

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Loads the standard GL codes of the source company into gobjGlobalData.SourceStandardGLs, a fresh collection.
    ''' </summary>
    Public Function SelectSourceCompanyStandardGLs(ByVal vlngPKCompany As Integer) As Boolean

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectSourceCompanyStandardGLs"

        On Error GoTo ErrLabel

        ' The new collection is assigned first, as in the other company loaders, so a rerun for a
        ' different company cannot mix standard GL codes from two companies in this property.
        gobjGlobalData.SourceStandardGLs = New RALNOVEL.clsCompanyStandardGLs
        SelectSourceCompanyStandardGLs = gobjQTACBLSource.QGoldSelectEntityByFK("CompanyStandardGL", "Company", vlngPKCompany, gobjGlobalData.SourceStandardGLs)

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Loads the report department, division and location selections of the source company into gobjGlobalData.SourceReportDeptDivLocs, a fresh collection.
    ''' </summary>
    Public Function SelectSourceReportDeptDivLoc(ByVal vlngPKCompany As Integer) As Boolean

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectSourceReportDeptDivLoc"

        On Error GoTo ErrLabel

        gobjGlobalData.SourceReportDeptDivLocs = New RALNOVEL.clsReportDeptDivLocs
        ' "ReportDeptDivLoc" rows for the company go into the collection assigned on the line
        ' above; a failure leaves that collection empty.
        SelectSourceReportDeptDivLoc = gobjQTACBLSource.QGoldSelectEntityByFK("ReportDeptDivLoc", "Company", vlngPKCompany, gobjGlobalData.SourceReportDeptDivLocs)

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Adds the months, in month order of the source company to rcolCompanyMonths, made when Nothing is handed in.
    ''' </summary>
    Public Function SelectSourceCompanyMonths(ByVal vlngPKCompany As Integer, ByRef rcolCompanyMonths As RALNOVEL.clsCompanyMonths) As Boolean

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectSourceCompanyMonths"

        On Error GoTo ErrLabel

        ' The fifth argument names the ordering column, lngMonthNumber. This function neither
        ' creates nor clears rcolCompanyMonths; the caller's collection is passed straight
        ' through, and because it is ByRef any collection the select assigns reaches the caller.
        SelectSourceCompanyMonths = gobjQTACBLSource.QGoldSelectEntityByFK("CompanyMonth", "Company", vlngPKCompany, rcolCompanyMonths, "lngMonthNumber")

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Adds the weeks, in week order of the source company to rcolCompanyWeeks, made when Nothing is handed in.
    ''' </summary>
    Public Function SelectSourceCompanyWeeks(ByVal vlngPKCompany As Integer, ByRef rcolCompanyWeeks As RALNOVEL.clsCompanyWeeks) As Boolean

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectSourceCompanyWeeks"

        On Error GoTo ErrLabel

        ' Weeks are ordered by lngWeekNumber. A collection already holding rows is handed on as it
        ' is, since nothing here clears it.
        SelectSourceCompanyWeeks = gobjQTACBLSource.QGoldSelectEntityByFK("CompanyWeek", "Company", vlngPKCompany, rcolCompanyWeeks, "lngWeekNumber")

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Adds the two-week periods, in period order of the source company to rcolCompanyTwoWeeks, made when Nothing is handed in.
    ''' </summary>
    Public Function SelectSourceCompanyTwoWeeks(ByVal vlngPKCompany As Integer, ByRef rcolCompanyTwoWeeks As RALNOVEL.clsCompanyTwoWeeks) As Boolean

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectSourceCompanyTwoWeeks"

        On Error GoTo ErrLabel

        ' Two-week periods are also ordered by the column named lngWeekNumber; no separate
        ' period-number column is named.
        SelectSourceCompanyTwoWeeks = gobjQTACBLSource.QGoldSelectEntityByFK("CompanyTwoWeek", "Company", vlngPKCompany, rcolCompanyTwoWeeks, "lngWeekNumber")

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Adds the four-week periods, in period order of the source company to rcolCompanyFourWeeks, made when Nothing is handed in.
    ''' </summary>
    Public Function SelectSourceCompanyFourWeeks(ByVal vlngPKCompany As Integer, ByRef rcolCompanyFourWeeks As RALNOVEL.clsCompanyFourWeeks) As Boolean

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectSourceCompanyFourWeeks"

        On Error GoTo ErrLabel

        ' Four-week periods use the same lngWeekNumber ordering as the weekly and two-week
        ' selects, so all three period lists sort on the same column name.
        SelectSourceCompanyFourWeeks = gobjQTACBLSource.QGoldSelectEntityByFK("CompanyFourWeek", "Company", vlngPKCompany, rcolCompanyFourWeeks, "lngWeekNumber")

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Adds the user links of the source company to rcolUserCompanys, made when Nothing is handed in.
    ''' </summary>
    Public Function SelectSourceUserCompanys(ByVal vlngPKCompany As Integer, ByRef rcolUserCompanys As RALNOVEL.clsUserCompanys) As Boolean

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectSourceUserCompanys"

        On Error GoTo ErrLabel

        ' No ordering column is passed, so the user links come back in whatever order the select
        ' gives.
        SelectSourceUserCompanys = gobjQTACBLSource.QGoldSelectEntityByFK("UserCompany", "Company", vlngPKCompany, rcolUserCompanys)

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Adds the extension of the source company to rcolCompanyExtensions, made when Nothing is handed in.
    ''' </summary>
    Public Function SelectSourceCompanyExtensions(ByVal vlngPKCompany As Integer, ByRef rcolCompanyExtensions As RALNOVEL.clsCompanyExtensions) As Boolean

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectSourceCompanyExtensions"

        On Error GoTo ErrLabel

        ' The generic foreign-key select is used for extensions too; a company with no extension
        ' row yields whatever the select returns for an empty result.
        SelectSourceCompanyExtensions = gobjQTACBLSource.QGoldSelectEntityByFK("CompanyExtension", "Company", vlngPKCompany, rcolCompanyExtensions)

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Adds the payment sources of the source company to rcolPaymentSources, made when Nothing is handed in.
    ''' </summary>
    Public Function SelectSourcePaymentSource(ByVal vlngPKCompany As Integer, ByRef rcolPaymentSources As RALNOVEL.clsPaymentSources) As Boolean

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectSourcePaymentSource"

        On Error GoTo ErrLabel

        ' Payment sources are keyed on Company like the other generic selects, with no ordering
        ' column.
        SelectSourcePaymentSource = gobjQTACBLSource.QGoldSelectEntityByFK("PaymentSource", "Company", vlngPKCompany, rcolPaymentSources)

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Adds the auto-enrolment groups of the source company to rcolAEGroups, made when Nothing is handed in.
    ''' </summary>
    Public Function SelectSourceAEGroupRecords(ByVal vlngPKCompany As Integer, ByRef rcolAEGroups As RALNOVEL.clsAEGroups) As Boolean

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectSourceAEGroupRecords"

        On Error GoTo ErrLabel

        ' AE groups come from the "AEGroup" entity filtered on Company; the caller owns and keeps
        ' the collection.
        SelectSourceAEGroupRecords = gobjQTACBLSource.QGoldSelectEntityByFK("AEGroup", "Company", vlngPKCompany, rcolAEGroups)

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Reads the source company afresh into robjCompany; False, with robjCompany unchanged, when it is
    ''' not found.
    ''' </summary>
    Public Function SelectSourceCompany(ByVal vlngPKCompany As Integer, ByRef robjCompany As RALNOVEL.clsCompany) As Boolean

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectSourceCompany"

        On Error GoTo ErrLabel

        ' A fresh local collection on each call means Item(1) below can only be a row from this
        ' select, never one left from an earlier company.
        Dim colCompanys As New RALNOVEL.clsCompanys

        ' The company is read by key into the local collection rather than directly into
        ' robjCompany, so the caller's object is not touched unless the read succeeds.
        SelectSourceCompany = gobjQTACBLSource.QGoldSelectEntity("Company", vlngPKCompany, colCompanys)
        If SelectSourceCompany Then
            ' robjCompany is given the first item, replacing whatever reference the caller held.
            ' When the select returns False this line is skipped, and the caller's variable,
            ' possibly Nothing, stays as it was.
            robjCompany = colCompanys.Item(1)
        End If

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Adds every source company to rcolCompanys, made when Nothing is handed in.
    ''' </summary>
    Public Function SelectSourceCompanyRecords(ByRef rcolCompanys As RALNOVEL.clsCompanys) As Boolean

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectSourceCompanyRecords"

        On Error GoTo ErrLabel

        ' qgFieldsAll requests every field, and no key filter is applied, so every company row in
        ' the source database is read.
        SelectSourceCompanyRecords = gobjQTACBLSource.QGoldSelectEntities("Company", RALNOVEL.clsQTACBL.QGoldFieldSelectionEnum.qgFieldsAll, rcolCompanys)

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Adds the employees of the source company to rcolEmployees, made when Nothing is handed in.
    ''' vblnNewAEs is passed by the callers for the auto-enrolment of new employees; every employee of
    ''' the company is selected whatever it is.
    ''' </summary>
    Public Function SelectSourceEmployeesForCompany(ByVal vlngPKCompany As Integer, ByVal vblnNewAEs As Boolean, ByRef rcolEmployees As RALNOVEL.clsEmployeesForCompanys) As Boolean

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectSourceEmployeesForCompany"

        On Error GoTo ErrLabel

        ' The select is by the Company foreign key only; the "Employee" entity name and
        ' vlngPKCompany are the only inputs that shape the result.
        SelectSourceEmployeesForCompany = gobjQTACBLSource.QGoldSelectEntityByFK("Employee", "Company", vlngPKCompany, rcolEmployees)

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Loads every source Contact row into gobjGlobalData.SourceContacts.
    ''' </summary>
    Public Function SelectSourceContactRecords() As Boolean

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectSourceContactRecords"

        On Error GoTo ErrLabel

        ' Clearing keeps the same collection object, unlike the company loaders, which assign a
        ' new one. Any code holding gobjGlobalData.SourceContacts sees the reloaded rows through
        ' its existing reference.
        If gobjGlobalData.SourceContacts IsNot Nothing Then
            gobjGlobalData.SourceContacts.Clear()
        Else
            ' A collection is created only when none exists yet, on the first load.
            gobjGlobalData.SourceContacts = New RALNOVEL.clsContacts
        End If

        ' Every field of every Contact row is requested; nothing limits the rows to one company.
        SelectSourceContactRecords = gobjQTACBLSource.QGoldSelectEntities("Contact", RALNOVEL.clsQTACBL.QGoldFieldSelectionEnum.qgFieldsAll, gobjGlobalData.SourceContacts)

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Loads every source LUTitle row into gobjGlobalData.SourceLUTitles.
    ''' </summary>
    Public Function SelectSourceLUTitleRecords() As Boolean

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectSourceLUTitleRecords"

        On Error GoTo ErrLabel

        ' On a reload the title list is emptied in place before refilling, so titles from an
        ' earlier read cannot remain alongside the new ones.
        If gobjGlobalData.SourceLUTitles IsNot Nothing Then
            gobjGlobalData.SourceLUTitles.Clear()
        Else
            gobjGlobalData.SourceLUTitles = New RALNOVEL.clsLUTitles
        End If

        ' If this select raises, SourceLUTitles stays cleared rather than keeping its previous
        ' rows, because the Clear above has already run.
        SelectSourceLUTitleRecords = gobjQTACBLSource.QGoldSelectEntities("LUTitle", RALNOVEL.clsQTACBL.QGoldFieldSelectionEnum.qgFieldsAll, gobjGlobalData.SourceLUTitles)

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Loads every source LUVPDBName row into gobjGlobalData.SourceLUVPDBNames.
    ''' </summary>
    Public Function SelectSourceLUVPDBNameRecords() As Boolean

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectSourceLUVPDBNameRecords"

        On Error GoTo ErrLabel

        ' Same clear-or-create step; the LUVPDBName collection object survives across reloads.
        If gobjGlobalData.SourceLUVPDBNames IsNot Nothing Then
            gobjGlobalData.SourceLUVPDBNames.Clear()
        Else
            gobjGlobalData.SourceLUVPDBNames = New RALNOVEL.clsLUVPDBNames
        End If

        SelectSourceLUVPDBNameRecords = gobjQTACBLSource.QGoldSelectEntities("LUVPDBName", RALNOVEL.clsQTACBL.QGoldFieldSelectionEnum.qgFieldsAll, gobjGlobalData.SourceLUVPDBNames)

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Loads every source LUNICode row into gobjGlobalData.SourceLUNICodes.
    ''' </summary>
    Public Function SelectSourceLUNICodeRecords() As Boolean

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectSourceLUNICodeRecords"

        On Error GoTo ErrLabel

        ' Emptying the existing NI code list before the read means a second call yields one copy
        ' of each row, not two.
        If gobjGlobalData.SourceLUNICodes IsNot Nothing Then
            gobjGlobalData.SourceLUNICodes.Clear()
        Else
            gobjGlobalData.SourceLUNICodes = New RALNOVEL.clsLUNICodes
        End If

        SelectSourceLUNICodeRecords = gobjQTACBLSource.QGoldSelectEntities("LUNICode", RALNOVEL.clsQTACBL.QGoldFieldSelectionEnum.qgFieldsAll, gobjGlobalData.SourceLUNICodes)

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Loads every source LUPayFrequency row into gobjGlobalData.SourceLUPayFrequencys.
    ''' </summary>
    Public Function SelectSourceLUPayFrequencyRecords() As Boolean

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectSourceLUPayFrequencyRecords"

        On Error GoTo ErrLabel

        ' Clear-or-create as for the other lookups, so references to SourceLUPayFrequencys stay
        ' valid across reloads.
        If gobjGlobalData.SourceLUPayFrequencys IsNot Nothing Then
            gobjGlobalData.SourceLUPayFrequencys.Clear()
        Else
            gobjGlobalData.SourceLUPayFrequencys = New RALNOVEL.clsLUPayFrequencys
        End If

        SelectSourceLUPayFrequencyRecords = gobjQTACBLSource.QGoldSelectEntities("LUPayFrequency", RALNOVEL.clsQTACBL.QGoldFieldSelectionEnum.qgFieldsAll, gobjGlobalData.SourceLUPayFrequencys)

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Loads every source LUPaymentMethod row into gobjGlobalData.SourceLUPaymentMethods.
    ''' </summary>
    Public Function SelectSourceLUPaymentMethodRecords() As Boolean

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectSourceLUPaymentMethodRecords"

        On Error GoTo ErrLabel

        ' Payment methods are refreshed in place; the object identity of SourceLUPaymentMethods
        ' never changes after its first creation.
        If gobjGlobalData.SourceLUPaymentMethods IsNot Nothing Then
            gobjGlobalData.SourceLUPaymentMethods.Clear()
        Else
            gobjGlobalData.SourceLUPaymentMethods = New RALNOVEL.clsLUPaymentMethods
        End If

        SelectSourceLUPaymentMethodRecords = gobjQTACBLSource.QGoldSelectEntities("LUPaymentMethod", RALNOVEL.clsQTACBL.QGoldFieldSelectionEnum.qgFieldsAll, gobjGlobalData.SourceLUPaymentMethods)

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Loads every source LUPayrollStatus row into gobjGlobalData.SourceLUPayrollStatuss.
    ''' </summary>
    Public Function SelectSourceLUPayrollStatusRecords() As Boolean

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectSourceLUPayrollStatusRecords"

        On Error GoTo ErrLabel

        ' The payroll status list is cleared before the read, so a read that raises leaves it
        ' empty.
        If gobjGlobalData.SourceLUPayrollStatuss IsNot Nothing Then
            gobjGlobalData.SourceLUPayrollStatuss.Clear()
        Else
            gobjGlobalData.SourceLUPayrollStatuss = New RALNOVEL.clsLUPayrollStatuss
        End If

        SelectSourceLUPayrollStatusRecords = gobjQTACBLSource.QGoldSelectEntities("LUPayrollStatus", RALNOVEL.clsQTACBL.QGoldFieldSelectionEnum.qgFieldsAll, gobjGlobalData.SourceLUPayrollStatuss)

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Loads every source LUPensionSchemeType row into gobjGlobalData.SourceLUPensionSchemeTypes.
    ''' </summary>
    Public Function SelectSourceLUPensionSchemeTypeRecords() As Boolean

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectSourceLUPensionSchemeTypeRecords"

        On Error GoTo ErrLabel

        ' Pension scheme types follow the same clear-then-fill rule as the other lookup tables.
        If gobjGlobalData.SourceLUPensionSchemeTypes IsNot Nothing Then
            gobjGlobalData.SourceLUPensionSchemeTypes.Clear()
        Else
            gobjGlobalData.SourceLUPensionSchemeTypes = New RALNOVEL.clsLUPensionSchemeTypes
        End If

        SelectSourceLUPensionSchemeTypeRecords = gobjQTACBLSource.QGoldSelectEntities("LUPensionSchemeType", RALNOVEL.clsQTACBL.QGoldFieldSelectionEnum.qgFieldsAll, gobjGlobalData.SourceLUPensionSchemeTypes)

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Loads every source LUBACSFileFormat row into gobjGlobalData.SourceLUBACSFileFormats.
    ''' </summary>
    Public Function SelectSourceLUBACSFileFormatRecords() As Boolean

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectSourceLUBACSFileFormatRecords"

        On Error GoTo ErrLabel

        ' BACS file formats are reloaded into the existing collection when there is one.
        If gobjGlobalData.SourceLUBACSFileFormats IsNot Nothing Then
            gobjGlobalData.SourceLUBACSFileFormats.Clear()
        Else
            gobjGlobalData.SourceLUBACSFileFormats = New RALNOVEL.clsLUBACSFileFormats
        End If

        SelectSourceLUBACSFileFormatRecords = gobjQTACBLSource.QGoldSelectEntities("LUBACSFileFormat", RALNOVEL.clsQTACBL.QGoldFieldSelectionEnum.qgFieldsAll, gobjGlobalData.SourceLUBACSFileFormats)

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Loads every source LUAEO row into gobjGlobalData.SourceLUAEOs.
    ''' </summary>
    Public Function SelectSourceLUAEOs() As Boolean

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectSourceLUAEOs"

        On Error GoTo ErrLabel

        ' The LUAEO list is emptied or created before the read, matching the other lookups.
        If gobjGlobalData.SourceLUAEOs IsNot Nothing Then
            gobjGlobalData.SourceLUAEOs.Clear()
        Else
            gobjGlobalData.SourceLUAEOs = New RALNOVEL.clsLUAEOs
        End If

        SelectSourceLUAEOs = gobjQTACBLSource.QGoldSelectEntities("LUAEO", RALNOVEL.clsQTACBL.QGoldFieldSelectionEnum.qgFieldsAll, gobjGlobalData.SourceLUAEOs)

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Loads every source Section row into gobjGlobalData.SourceSections.
    ''' </summary>
    Public Function SelectSourceSectionRecords() As Boolean

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectSourceSectionRecords"

        On Error GoTo ErrLabel

        ' Sections are not filtered by company; the whole table is reloaded into the existing
        ' collection.
        If gobjGlobalData.SourceSections IsNot Nothing Then
            gobjGlobalData.SourceSections.Clear()
        Else
            gobjGlobalData.SourceSections = New RALNOVEL.clsSections
        End If

        SelectSourceSectionRecords = gobjQTACBLSource.QGoldSelectEntities("Section", RALNOVEL.clsQTACBL.QGoldFieldSelectionEnum.qgFieldsAll, gobjGlobalData.SourceSections)

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Loads every source Beneficiary row into gobjGlobalData.SourceBeneficiarys.
    ''' </summary>
    Public Function SelectSourceBeneficiaryRecords() As Boolean

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectSourceBeneficiaryRecords"

        On Error GoTo ErrLabel

        ' Beneficiaries from every company are read, since no key filter is passed.
        If gobjGlobalData.SourceBeneficiarys IsNot Nothing Then
            gobjGlobalData.SourceBeneficiarys.Clear()
        Else
            gobjGlobalData.SourceBeneficiarys = New RALNOVEL.clsBeneficiarys
        End If

        SelectSourceBeneficiaryRecords = gobjQTACBLSource.QGoldSelectEntities("Beneficiary", RALNOVEL.clsQTACBL.QGoldFieldSelectionEnum.qgFieldsAll, gobjGlobalData.SourceBeneficiarys)

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Loads every source PensionExport row into gobjGlobalData.SourcePensionExports.
    ''' </summary>
    Public Function SelectSourcePensionExportRecords() As Boolean

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectSourcePensionExportRecords"

        On Error GoTo ErrLabel

        ' Pension exports, their fields and their groups are loaded by three separate calls. Each
        ' collection is cleared independently, so a failure part way through leaves the three sets
        ' out of step.
        If gobjGlobalData.SourcePensionExports IsNot Nothing Then
            gobjGlobalData.SourcePensionExports.Clear()
        Else
            gobjGlobalData.SourcePensionExports = New RALNOVEL.clsPensionExports
        End If

        SelectSourcePensionExportRecords = gobjQTACBLSource.QGoldSelectEntities("PensionExport", RALNOVEL.clsQTACBL.QGoldFieldSelectionEnum.qgFieldsAll, gobjGlobalData.SourcePensionExports)

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Loads every source PensionExportField row into gobjGlobalData.SourcePensionExportFields.
    ''' </summary>
    Public Function SelectSourcePensionExportFieldRecords() As Boolean

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectSourcePensionExportFieldRecords"

        On Error GoTo ErrLabel

        ' Export fields are cleared before reloading, like the exports above.
        If gobjGlobalData.SourcePensionExportFields IsNot Nothing Then
            gobjGlobalData.SourcePensionExportFields.Clear()
        Else
            gobjGlobalData.SourcePensionExportFields = New RALNOVEL.clsPensionExportFields
        End If

        SelectSourcePensionExportFieldRecords = gobjQTACBLSource.QGoldSelectEntities("PensionExportField", RALNOVEL.clsQTACBL.QGoldFieldSelectionEnum.qgFieldsAll, gobjGlobalData.SourcePensionExportFields)

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Loads every source PensionExportGroup row into gobjGlobalData.SourcePensionExportGroups.
    ''' </summary>
    Public Function SelectSourcePensionExportGroupRecords() As Boolean

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectSourcePensionExportGroupRecords"

        On Error GoTo ErrLabel

        ' Export groups are reloaded last of the three pension export tables in
        ' SelectSourceLookupRecords.
        If gobjGlobalData.SourcePensionExportGroups IsNot Nothing Then
            gobjGlobalData.SourcePensionExportGroups.Clear()
        Else
            gobjGlobalData.SourcePensionExportGroups = New RALNOVEL.clsPensionExportGroups
        End If

        SelectSourcePensionExportGroupRecords = gobjQTACBLSource.QGoldSelectEntities("PensionExportGroup", RALNOVEL.clsQTACBL.QGoldFieldSelectionEnum.qgFieldsAll, gobjGlobalData.SourcePensionExportGroups)

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Loads every source Customer row into gobjGlobalData.SourceCustomers.
    ''' </summary>
    Public Function SelectSourceCustomerRecords() As Boolean

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectSourceCustomerRecords"

        On Error GoTo ErrLabel

        ' Customers are reloaded in place into the existing collection, or a new one on first use.
        If gobjGlobalData.SourceCustomers IsNot Nothing Then
            gobjGlobalData.SourceCustomers.Clear()
        Else
            gobjGlobalData.SourceCustomers = New RALNOVEL.clsCustomers
        End If

        SelectSourceCustomerRecords = gobjQTACBLSource.QGoldSelectEntities("Customer", RALNOVEL.clsQTACBL.QGoldFieldSelectionEnum.qgFieldsAll, gobjGlobalData.SourceCustomers)

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Loads every source BillingRate row into gobjGlobalData.SourceBillingRates.
    ''' </summary>
    Public Function SelectSourceBillingRateRecords() As Boolean

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectSourceBillingRateRecords"

        On Error GoTo ErrLabel

        ' Billing rates are cleared before the read, so a raised error leaves SourceBillingRates
        ' empty.
        If gobjGlobalData.SourceBillingRates IsNot Nothing Then
            gobjGlobalData.SourceBillingRates.Clear()
        Else
            gobjGlobalData.SourceBillingRates = New RALNOVEL.clsBillingRates
        End If

        SelectSourceBillingRateRecords = gobjQTACBLSource.QGoldSelectEntities("BillingRate", RALNOVEL.clsQTACBL.QGoldFieldSelectionEnum.qgFieldsAll, gobjGlobalData.SourceBillingRates)

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Adds every source report to rcolReports, made when Nothing is handed in.
    ''' </summary>
    Public Function SelectSourceReportRecords(ByRef rcolReports As RALNOVEL.clsReports) As Boolean

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectSourceReportRecords"

        On Error GoTo ErrLabel

        ' Nothing here clears rcolReports, so rows already in the caller's collection are handed
        ' on with it.
        SelectSourceReportRecords = gobjQTACBLSource.QGoldSelectEntities("Report", RALNOVEL.clsQTACBL.QGoldFieldSelectionEnum.qgFieldsAll, rcolReports)

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Fills rcolUsers, cleared or made first, with every source user.
    ''' </summary>
    Public Function SelectSourceUserRecords(ByRef rcolUsers As RALNOVEL.clsUsers) As Boolean

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectSourceUserRecords"

        On Error GoTo ErrLabel

        ' Unlike the other ByRef selects, this one clears or creates the collection itself.
        ' Repeated calls with the same collection therefore do not leave duplicate users behind
        ' from before the call.
        If rcolUsers IsNot Nothing Then
            rcolUsers.Clear()
        Else
            ' Because rcolUsers is ByRef, the new collection reaches the caller's variable. In
            ' SelectSourceLookupRecords that variable is gobjGlobalData.SourceUsers, which VB
            ' writes back even when it is a property.
            rcolUsers = New RALNOVEL.clsUsers
        End If

        SelectSourceUserRecords = gobjQTACBLSource.QGoldSelectEntities("User", RALNOVEL.clsQTACBL.QGoldFieldSelectionEnum.qgFieldsAll, rcolUsers)

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Reads the source Account rows into rdstAccounts, made when Nothing is handed in.
    ''' </summary>
    Public Function SelectSourceAccountRecords(ByRef rdstAccounts As BELNETIX.dstAccount.tblAccountDataTable) As Boolean

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectSourceAccountRecords"

        On Error GoTo ErrLabel

        ' A CALDATIX object is created per call and reaches the source through
        ' BELNETIX.clsConnection.INIFolder, set by OpenSourceConnection. gobjQTACBLSource plays no
        ' part in this read.
        Dim objAccount As New CALDATIX.clsAccount

        ' Only Nothing is replaced; a table passed in is used as it is, rows and all, because
        ' nothing here clears it.
        If rdstAccounts Is Nothing Then
            rdstAccounts = New BELNETIX.dstAccount.tblAccountDataTable
        End If

        ' GetAccountRows's Boolean becomes the result unchanged.
        SelectSourceAccountRecords = objAccount.GetAccountRows(rdstAccounts)

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Reads the source Bureau rows into rdstBureaus, made when Nothing is handed in.
    ''' </summary>
    Public Function SelectSourceBureauRecords(ByRef rdstBureaus As BELNETIX.dstBureau.tblBureauDataTable) As Boolean

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectSourceBureauRecords"

        On Error GoTo ErrLabel

        ' The bureau read, like the account read, depends on the folder OpenSourceConnection gave
        ' BELNETIX, not on the QGold connection.
        Dim objBureau As New CALDATIX.clsBureau

        ' A caller's existing bureau table is kept and filled further; only a missing one is
        ' created.
        If rdstBureaus Is Nothing Then
            rdstBureaus = New BELNETIX.dstBureau.tblBureauDataTable
        End If

        SelectSourceBureauRecords = objBureau.GetBureauRows(rdstBureaus)

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Reads the source Credential rows into rdstCredentials, made when Nothing is handed in.
    ''' </summary>
    Public Function SelectSourceCredentialRecords(ByRef rdstCredentials As BELNETIX.dstCredential.tblCredentialDataTable) As Boolean

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectSourceCredentialRecords"

        On Error GoTo ErrLabel

        ' Credentials are read through CALDATIX as well, so they come from the database named in
        ' the payroll.ini of the source folder.
        Dim objCredential As New CALDATIX.clsCredential

        If rdstCredentials Is Nothing Then
            rdstCredentials = New BELNETIX.dstCredential.tblCredentialDataTable
        End If

        ' The result is GetCredentialRows's Boolean; any exception it throws goes to ErrLabel
        ' below.
        SelectSourceCredentialRecords = objCredential.GetCredentialRows(rdstCredentials)

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Reads the source activity groups and types into gobjGlobalData.SourceLUActivityGroups and
    ''' SourceLUActivityTypes.
    ''' </summary>
    Public Function SelectSourceLUActivityRecords() As Boolean

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectSourceLUActivityRecords"

        On Error GoTo ErrLabel

        Dim objLUActivityGroup As New CALDATIX.clsLUActivityGroup
        Dim objLUActivityType As New CALDATIX.clsLUActivityType

        ' Both tables are replaced before either read, so the pair on gobjGlobalData always comes
        ' from the same call.
        gobjGlobalData.SourceLUActivityGroups = New BELNETIX.dstLUActivityGroup.tblLUActivityGroupDataTable
        gobjGlobalData.SourceLUActivityTypes = New BELNETIX.dstLUActivityType.tblLUActivityTypeDataTable

        ' The plain And evaluates both reads. If the group read returns False, the type read still
        ' runs and fills its table, and the result is False. True And False gives False; only True
        ' And True gives True.
        SelectSourceLUActivityRecords = objLUActivityGroup.GetLUActivityGroupRows(gobjGlobalData.SourceLUActivityGroups) _
            And objLUActivityType.GetLUActivityTypeRows(gobjGlobalData.SourceLUActivityTypes)

        Exit Function

ErrLabel:

        With Err()
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Loads every source collection that the steps look keys up in, as SelectTargetLookupRecords does
    ''' for the target. The individual results are not checked.
    ''' </summary>
    Public Function SelectSourceLookupRecords() As Boolean

        Const strPROCEDURE_NAME As String = mstr_MODULE_NAME & ".SelectSourceLookupRecords"

        On Error GoTo ErrLabel

        ' The loaders run one after another. An error raised by any of them ends this function at
        ' ErrLabel, so loaders earlier in the list have refreshed their collections while later
        ' ones keep their previous contents.
        SelectSourceLUNICodeRecords()
        SelectSourceLUPayFrequencyRecords()
        SelectSourceLUPaymentMethodRecords()
        SelectSourceLUPayrollStatusRecords()
        SelectSourceLUPensionSchemeTypeRecords()
        SelectSourceLUBACSFileFormatRecords()
        SelectSourceLUAEOs()
        SelectSourceSectionRecords()
        ' Beneficiaries, pension exports and billing data are reloaded in the middle of the
        ' sequence; their results, like all the others here, are dropped.
        SelectSourceBeneficiaryRecords()
        SelectSourcePensionExportRecords()
        SelectSourcePensionExportFieldRecords()
        SelectSourcePensionExportGroupRecords()
        SelectSourceCustomerRecords()
        SelectSourceBillingRateRecords()
        SelectSourceLUTitleRecords()
        SelectSourceLUVPDBNameRecords()
        ' Contacts, the activity tables and users come last. The activity read goes through
        ' CALDATIX, so it too needs the folder set by OpenSourceConnection.
        SelectSourceContactRecords()
        SelectSourceLUActivityRecords()
        ' gobjGlobalData.SourceUsers is passed by reference, so when it is Nothing it receives the
        ' collection that SelectSourceUserRecords creates.
        SelectSourceUserRecords(gobjGlobalData.SourceUsers)

        ' True means only that no loader raised. A loader that returned False leaves no trace in
        ' this result.
        SelectSourceLookupRecords = True

        Exit Function

ErrLabel:

        With Err()
            ' An error from a loader arrives here after that loader's own handler has raised it
            ' again, with its Source changed to the loader's name if it held the application
            ' title. This comparison then keeps that name unless it equals the title, so the
            ' message points at the loader rather than at SelectSourceLookupRecords.
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then .Source = strPROCEDURE_NAME
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

End Module
