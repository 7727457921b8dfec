' Copies company-level pension and automated-report settings from a source database into a target
' one, and looks up a pay date for a pay frequency. ReturnCompanyPensionDetails reads through
' gobjQTACBLSource. ProcessCompanyAutomatedReport reads through both gobjQTACBLSource and
' gobjQTACBLTarget and inserts into the target. GetPayDate reads only through gobjQTACBLTarget,
' choosing between company calendars and tax-year period tables, and hands its 4-weekly search to
' ReturnPayDateFor4Weekly. Each method re-raises any error, first replacing its Source with the
' module and method name when the Source still holds the application title.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient

Imports CALDATIX.clsBLLBase
Imports BELNETIX.clsDALBase
Imports CALLENEX.cPAYELookups

Imports DRADANIX.clsBLLBase
Imports DraleRix.clsShared

Partial Module modProcessing

    ''' <summary>
    ''' Results come back through the ByRef arguments. rstrNESTEmployerRef is overwritten whenever
    ''' the source lookup succeeds, while rlngFKAEGroup and rlngFKPaymentSource change only when
    ''' rblnMigrateAEGroupAndPaySource is True. vblnNest is accepted but never read here.
    ''' </summary>
    Public Function ReturnCompanyPensionDetails(ByRef rstrNESTEmployerRef As String, ByRef rlngFKAEGroup As Long, ByRef rlngFKPaymentSource As Long, ByVal vlngPKCompany As Long, ByVal vlngSourcePKPensionFund As Long, ByVal vblnNest As Boolean, ByRef rblnMigrateAEGroupAndPaySource As Boolean) As Boolean

        '**Parameters: rstrNESTEmployerRef, rlngFKAEGroup, rlngFKPaymentSource, vlngPKCompany
        '**             vlngSourcePKPensionFund, vblnNest
        '**Comments: USES THE SOURCE DATABASE TO GET NEST EMPLOYER REF
        '**             AND AE GROUP AND PAYMENT SOURCE

        Dim objSourceCompanyPensionFundDetails As clsCompanyPensionFundDetail

        On Error GoTo ReturnCompanyPensionDetails_Error

        objSourceCompanyPensionFundDetails = New clsCompanyPensionFundDetail

        ' The return value is the lookup's own success flag. When it is False, none of the ByRef
        ' arguments are touched and the caller keeps its previous values.
        If gobjQTACBLSource.QGoldSelectCompanyPensionFundDetailByEmployerRef(vlngPKCompany, vlngSourcePKPensionFund, objSourceCompanyPensionFundDetails) = True Then

            rstrNESTEmployerRef = objSourceCompanyPensionFundDetails.NESTEmployerRef
            ' With migration off, the caller's AE group and payment source keys are left as passed
            ' in, so target-side values survive.
            If rblnMigrateAEGroupAndPaySource = True Then
                rlngFKAEGroup = objSourceCompanyPensionFundDetails.FKAEGroup
                rlngFKPaymentSource = objSourceCompanyPensionFundDetails.FKPaymentSource
            End If

            ReturnCompanyPensionDetails = True

        Else
            ReturnCompanyPensionDetails = False
        End If

        objSourceCompanyPensionFundDetails = Nothing

        Exit Function

ReturnCompanyPensionDetails_Error:

        With Err
            ' An error raised without a Source of its own is relabelled with this method's name,
            ' while errors that already name a deeper source keep it. The error then goes back to
            ' the caller.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "modProcessing.ReturnCompanyPensionDetails"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' The pay frequency key becomes a week or month number, and the PayDate of the first row
    ''' carrying that number is returned. A target company other than -1 searches that company's
    ''' calendars; otherwise the tax year's period tables are used. If nothing matches, the value
    ''' from DateNotDefined() is returned.
    ''' </summary>
    Public Function GetPayDate(ByVal vlngTargetPKCompany As Long, ByVal vlngTargetPKLUPayFrequency As Long, ByVal vlngFKLUTaxYear As Integer) As Date

        Dim lngWeekMonthNumber As Integer
        Dim blnOK As Boolean
        Dim objCompanyFourWeeks As DRADANIX.clsCompanyFourWeeks
        Dim objCompanyMonths As DRADANIX.clsCompanyMonths
        Dim objCompanyTwoWeeks As DRADANIX.clsCompanyTwoWeeks
        Dim objCompanyWeeks As DRADANIX.clsCompanyWeeks
        Dim objPeriodMonths As DRADANIX.clsPeriodMonths
        Dim objPeriodWeeks As DRADANIX.clsPeriodWeeks
        Dim objPayFrequencies As DRADANIX.clsLUPayFrequencys

        Dim dtmPayDate As Date
        Dim dtmReturnDate As Date
        Dim objCompanyFourWeek As DRADANIX.clsCompanyFourWeek
        Dim objCompanyMonth As DRADANIX.clsCompanyMonth
        Dim objTwoWeek As DRADANIX.clsCompanyTwoWeek
        Dim objWeek As DRADANIX.clsCompanyWeek
        Dim objPeriodMonth As DRADANIX.clsPeriodMonth
        Dim objPeriodWeek As DRADANIX.clsPeriodWeek

        Dim strErrorString As String = ""

        On Error GoTo GetPayDate_Error

        dtmPayDate = DateNotDefined()

        objPayFrequencies = New DRADANIX.clsLUPayFrequencys
        ' The frequency is named by the text of its lookup row, so every later branch depends on
        ' these exact strings.
        blnOK = gobjQTACBLTarget.QGoldSelectEntity("LUPayFrequency", vlngTargetPKLUPayFrequency, objPayFrequencies)
        ' If the lookup returned no rows, reading Item(1) fails and the error handler re-raises it
        ' to the caller.
        strErrorString = objPayFrequencies.Item(1).PayFrequency

        ' Each branch sets lngWeekMonthNumber from the frequency name before searching.
        If vlngTargetPKCompany <> -1 And strErrorString <> "" Then

            ' The search key depends on the frequency. For example, a 2-weekly company looks for
            ' WeekNumber 2 and a Quarterly one for MonthNumber 3.
            Select Case strErrorString

                Case "Weekly" 'Weekly

                    lngWeekMonthNumber = 1
                    objCompanyWeeks = New DRADANIX.clsCompanyWeeks
                    blnOK = gobjQTACBLTarget.QGoldSelectCompanyWeeksForCompany(vlngTargetPKCompany, objCompanyWeeks)
                    If blnOK = True Then
                        For Each objWeek In objCompanyWeeks.CollectionObj
                            If objWeek.WeekNumber = lngWeekMonthNumber Then
                                dtmPayDate = objWeek.PayDate
                                Exit For
                            End If
                        Next objWeek
                    End If

                Case "2-weekly"

                    lngWeekMonthNumber = 2
                    objCompanyTwoWeeks = New DRADANIX.clsCompanyTwoWeeks
                    blnOK = gobjQTACBLTarget.QGoldSelectCompanyTwoWeeksForCompany(vlngTargetPKCompany, objCompanyTwoWeeks)
                    If blnOK = True Then
                        For Each objTwoWeek In objCompanyTwoWeeks.CollectionObj
                            If objTwoWeek.WeekNumber = lngWeekMonthNumber Then
                                dtmPayDate = objTwoWeek.PayDate
                                Exit For
                            End If
                        Next objTwoWeek
                        ' The fallback search for week 3 runs only when the date still equals
                        ' 1/1/1800 after the week 2 search, so a company calendar without a week 2
                        ' row still yields a date.
                        If dtmPayDate = #1/1/1800# Then
                            For Each objTwoWeek In objCompanyTwoWeeks.CollectionObj
                                If objTwoWeek.WeekNumber = lngWeekMonthNumber + 1 Then
                                    dtmPayDate = objTwoWeek.PayDate
                                    Exit For
                                End If
                            Next objTwoWeek
                        End If
                    End If

                ' ReturnPayDateFor4Weekly returns 1/1/1800 when no row matches, and the chain uses
                ' that to try weeks 4, 5, 6 and 7 in turn. For example, with no week 4 or 5 rows
                ' but a week 6 row, week 6's PayDate is returned.
                Case "4-weekly"

                    lngWeekMonthNumber = 4
                    objCompanyFourWeeks = New DRADANIX.clsCompanyFourWeeks
                    blnOK = gobjQTACBLTarget.QGoldSelectCompanyFourWeeksForCompany(vlngTargetPKCompany, objCompanyFourWeeks)
                    If blnOK = True Then
                        dtmPayDate = ReturnPayDateFor4Weekly(lngWeekMonthNumber, objCompanyFourWeeks)
                        If dtmPayDate = #1/1/1800# Then
                            dtmPayDate = ReturnPayDateFor4Weekly(lngWeekMonthNumber + 1, objCompanyFourWeeks)
                            If dtmPayDate = #1/1/1800# Then
                                dtmPayDate = ReturnPayDateFor4Weekly(lngWeekMonthNumber + 2, objCompanyFourWeeks)
                                If dtmPayDate = #1/1/1800# Then
                                    dtmPayDate = ReturnPayDateFor4Weekly(lngWeekMonthNumber + 3, objCompanyFourWeeks)
                                End If
                            End If
                        End If
                    End If

                Case Else 'Monthly, Quarterly, Half-yearly, Annual

                    ' A frequency name outside these four leaves lngWeekMonthNumber at its Integer
                    ' default of 0, so the month search then needs a row with MonthNumber 0.
                    Select Case strErrorString

                        Case "Monthly"
                            lngWeekMonthNumber = 1
                        Case "Quarterly"
                            lngWeekMonthNumber = 3
                        Case "Half-Yearly"
                            lngWeekMonthNumber = 6
                        Case "Annual"
                            lngWeekMonthNumber = 12
                    End Select

                    objCompanyMonths = New DRADANIX.clsCompanyMonths
                    blnOK = gobjQTACBLTarget.QGoldSelectCompanyMonthsForCompany(vlngTargetPKCompany, objCompanyMonths)
                    If blnOK = True Then
                        For Each objCompanyMonth In objCompanyMonths.CollectionObj
                            If objCompanyMonth.MonthNumber = lngWeekMonthNumber Then
                                dtmPayDate = objCompanyMonth.PayDate
                                Exit For
                            End If
                        Next objCompanyMonth
                    End If


            End Select

        Else

            ' This path runs for company -1 or an empty frequency name. An unknown or empty name
            ' falls to Case Else as month 1, so it is searched among the period months.
            Select Case strErrorString
                Case "Weekly"
                    lngWeekMonthNumber = 1
                Case "2-weekly"
                    lngWeekMonthNumber = 2
                Case "4-weekly"
                    lngWeekMonthNumber = 4
                Case "Quarterly"
                    lngWeekMonthNumber = 3
                Case "Half-Yearly"
                    lngWeekMonthNumber = 6
                Case "Annual"
                    lngWeekMonthNumber = 12
                Case Else
                    lngWeekMonthNumber = 1
            End Select

            Select Case strErrorString

                ' All three week-based frequencies share one period-week table, keyed on weeks 1,
                ' 2 and 4 respectively. Unlike the company path, there is no fallback to a later
                ' week here.
                Case "Weekly", "2-weekly", "4-weekly"

                    objPeriodWeeks = New DRADANIX.clsPeriodWeeks
                    blnOK = gobjQTACBLTarget.QGoldSelectPeriodWeeksForTaxYear(vlngFKLUTaxYear, objPeriodWeeks)
                    If blnOK = True Then
                        For Each objPeriodWeek In objPeriodWeeks.CollectionObj
                            If objPeriodWeek.WeekNumber = lngWeekMonthNumber Then
                                dtmPayDate = objPeriodWeek.PayDate
                                Exit For
                            End If
                        Next objPeriodWeek
                    End If

                Case Else

                    objPeriodMonths = New DRADANIX.clsPeriodMonths
                    blnOK = gobjQTACBLTarget.QGoldSelectPeriodMonthsForTaxYear(vlngFKLUTaxYear, objPeriodMonths)
                    If blnOK = True Then
                        For Each objPeriodMonth In objPeriodMonths.CollectionObj
                            If objPeriodMonth.MonthNumber = lngWeekMonthNumber Then
                                dtmPayDate = objPeriodMonth.PayDate
                                Exit For
                            End If
                        Next objPeriodMonth
                    End If

            End Select

        End If

        objCompanyMonths = Nothing
        objCompanyMonth = Nothing
        objCompanyWeeks = Nothing
        objWeek = Nothing
        objTwoWeek = Nothing
        objCompanyTwoWeeks = Nothing
        objCompanyFourWeek = Nothing
        objCompanyFourWeeks = Nothing
        objPeriodMonths = Nothing
        objPeriodMonth = Nothing
        objPeriodWeeks = Nothing
        objPeriodWeek = Nothing

        GetPayDate = dtmPayDate

        Exit Function

GetPayDate_Error:

        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "modProcessing.GetPayDate"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Scans the company's 4-weekly rows for the first one whose WeekNumber equals vlngPayWm and
    ''' returns its PayDate. When none matches, it returns 1/1/1800, and GetPayDate relies on that
    ''' value to move on to the next week.
    ''' </summary>
    Public Function ReturnPayDateFor4Weekly(ByVal vlngPayWm As Integer, ByVal colCompanyFourWeeks As DRADANIX.clsCompanyFourWeeks) As Date

        Dim objCompanyFourWeek As DRADANIX.clsCompanyFourWeek
        Dim dtmReturnDate As Date

        On Error GoTo ReturnPayDateFor4Weekly_Error

        ' This default must stay 1/1/1800, because GetPayDate compares against that exact date to
        ' decide whether to keep searching.
        dtmReturnDate = #1/1/1800#

        For Each objCompanyFourWeek In colCompanyFourWeeks.CollectionObj
            If objCompanyFourWeek.WeekNumber = vlngPayWm Then
                dtmReturnDate = objCompanyFourWeek.PayDate
                Exit For
            End If
        Next objCompanyFourWeek

        ReturnPayDateFor4Weekly = dtmReturnDate

        Exit Function

ReturnPayDateFor4Weekly_Error:

        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "modProcessing.ReturnPayDateFor4Weekly"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function


    ''' <summary>
    ''' Copies a company's automated report rows from the source company to the target company.
    ''' Returns True only when every insert succeeded; the comment above the return line covers the
    ''' other outcomes.
    ''' </summary>
    Public Function ProcessCompanyAutomatedReport(ByVal vlngTargetPKCompany As Integer, ByVal vlngSourcePKCompany As Integer) As Boolean

        Dim objSourceCompanyAutomatedReports As RALNOVEL.clsCompanyAutomatedReports
        Dim objTargetCompanyAutomatedReports As DRADANIX.clsCompanyAutomatedReports
        Dim objCompanyAutomatedReport As RALNOVEL.clsCompanyAutomatedReport
        Dim objTargetCompanyAutomatedReport As DRADANIX.clsCompanyAutomatedReport
        Dim blnOK As Boolean
        Dim blnInsertedOK As Boolean
        Dim dtContacts As DataTable
        Dim objMetaData As CALDATIX.clsMetaData

        objTargetCompanyAutomatedReport = New DRADANIX.clsCompanyAutomatedReport

        objTargetCompanyAutomatedReports = New DRADANIX.clsCompanyAutomatedReports

        blnOK = False

        dtContacts = New DataTable

        objMetaData = New CALDATIX.clsMetaData

        On Error GoTo ProcessCompanyAutomatedReportData_Error

        Dim strTableName As String = "CompanyAutomatedReport"

        ' The copy goes ahead only when the metadata for tblCompanyAutomatedReport can be read
        ' into dtContacts. If it cannot, nothing is read or written and the function returns
        ' False.
        If objMetaData.GetTable(dtContacts, "tblCompanyAutomatedReport") Then

            objSourceCompanyAutomatedReports = New RALNOVEL.clsCompanyAutomatedReports

            ' This result is overwritten by the target lookup straight away; only the returned
            ' collection is used.
            blnOK = gobjQTACBLSource.QGoldSelectEntityByFK("CompanyAutomatedReport", _
                                                                         "Company", _
                                                                         vlngSourcePKCompany, _
                                                                         objSourceCompanyAutomatedReports, _
                                                                         "")

            'Check whether already imported
            blnOK = gobjQTACBLTarget.QGoldSelectEntityByFK("CompanyAutomatedReport", _
                                                           "Company", _
                                                           vlngTargetPKCompany, _
                                                           objTargetCompanyAutomatedReports, _
                                                           "")

            ' Copying happens only when the target company has no reports yet, so running the
            ' import again does not add duplicate rows.
            If objSourceCompanyAutomatedReports.Count > 0 AndAlso objTargetCompanyAutomatedReports.Count = 0 Then

                ' This starts True and is cleared by any failed insert. The loop still tries every
                ' remaining row instead of stopping at the first failure.
                blnInsertedOK = True

                For Each objCompanyAutomatedReport In objSourceCompanyAutomatedReports.CollectionObj

                    ' One target object is reused for every row. Each pass overwrites it from the
                    ' source row and then sets FKCompany again, so the source company key never
                    ' reaches the target.
                    Call CopySourceToTargetCompanyAutomatedReport(objCompanyAutomatedReport, objTargetCompanyAutomatedReport)

                    objTargetCompanyAutomatedReport.FKCompany = vlngTargetPKCompany

                    blnOK = InsertCompanyAutomatedReportRecord(objTargetCompanyAutomatedReport)
                    If blnOK = False Then blnInsertedOK = False
                Next

                ' The return value reflects all inserts, not only the last one. For example, with
                ' three rows where only the second fails, the function returns False.
                blnOK = blnInsertedOK

            End If

        End If

        objSourceCompanyAutomatedReports = Nothing
        objCompanyAutomatedReport = Nothing
        objTargetCompanyAutomatedReport = Nothing

        ' blnOK is False if any insert failed. When there are no source rows, or the reports were
        ' already imported, it holds the result of the target lookup, and when the metadata read
        ' fails it stays False.
        ProcessCompanyAutomatedReport = blnOK

        Exit Function

ProcessCompanyAutomatedReportData_Error:

        With Err
            ' The check here uses gobjGlobalData.ApplicationTitle, whereas the other methods
            ' compare against My.Application.Info.Title.
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
                .Source = "modProcessing.ProcessCompanyAutomatedReport"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

End Module
