' Migrates one company's payroll setup from a source database into a target database, working
' through the shared gobjGlobalData lookups and the source and target data-access objects. The
' BACS format key is remapped by matching format text, and the next year's 12 company months and
' 53 company weeks are built from the source year's dates. Departments, the P35 detail, user
' competencies and AccountDB rows are also copied, with their foreign keys remapped. Every
' function uses the same handler: it relabels an error's source with the module and procedure
' name, then re-raises it, so callers see failures as exceptions rather than as a False result.
Option Strict Off
Option Explicit On

Imports OBROTOR
Imports QUAVOLIX.Datasets.Standard
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Module modProcessing

	''' <summary>
	''' Changes robjCompany.FKLUBACSFileFormat in place from a source lookup key to the target key
	''' that has the same BACSFileFormat text. Source and target keys are never compared with each
	''' other; the text is the only link. It always returns True when no error is raised.
	''' </summary>
	Public Function ProcessCompanyBACSFileFormat(ByRef robjCompany As RALNOVEL.clsCompany) As Boolean
		
		'find the bacs file format in the source, then take the record with the same lookupvalue from the target lu table
		'before updating source floor and company floor tables
		
		Dim objLUBACSFileFormat As RALNOVEL.clsLUBACSFileFormat
		Dim objTargetLUBACSFileFormat As DRADANIX.clsLUBACSFileFormat
		Dim lstrFileFormat As String
		Dim llngTargetPK As Integer
		
        Const cstrThisProcedureName As String = "ProcessCompanyBACSFileFormat"
		
        ' If no source lookup row matches the company's key, the string keeps this starting value
        ' and the target search still runs against it.
        lstrFileFormat = ""

        On Error GoTo ProcessCompanyBACSFileFormat_Error
		
        ' Linear scan of the source lookup list; the first row with a matching key supplies the
        ' format text.
        For Each objLUBACSFileFormat In gobjGlobalData.SourceLUBACSFileFormats.CollectionObj
			If objLUBACSFileFormat.PKLUBACSFileFormat = robjCompany.FKLUBACSFileFormat Then
				lstrFileFormat = objLUBACSFileFormat.BACSFileFormat
				Exit For
			End If
		Next objLUBACSFileFormat
		
        ' Text comparison picks the first target row whose format equals the source text.
        For Each objTargetLUBACSFileFormat In gobjGlobalData.TargetLUBACSFileFormats.CollectionObj
			If objTargetLUBACSFileFormat.BACSFileFormat = lstrFileFormat Then
				llngTargetPK = objTargetLUBACSFileFormat.PKLUBACSFileFormat
				Exit For
			End If
		Next objTargetLUBACSFileFormat
		
		' When no target row matches, llngTargetPK is still the Integer default 0, so the company
		' is given 0 as its format key.
		robjCompany.FKLUBACSFileFormat = llngTargetPK
		ProcessCompanyBACSFileFormat = True
		
		objTargetLUBACSFileFormat = Nothing
		objLUBACSFileFormat = Nothing
		
        Exit Function

ProcessCompanyBACSFileFormat_Error:

        ' Only errors whose Source equals the application title (compared case-insensitively) are
        ' relabelled as "modProcessing.<procedure>". Errors from other sources keep their own
        ' Source. Raise then rethrows to the caller.
        With Err
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
                .Source = "modProcessing." & cstrThisProcedureName
            End If

            .Raise(Err.Number, .Source, Err.Description)

        End With

	End Function

	''' <summary>
	''' Builds twelve target company-month rows for vlngPKCompany. Start dates come from the target
	''' period month with the same number. End and pay dates come from the same-numbered source
	''' month moved forward one year. Each row is inserted straight away through
	''' modTarget.InsertCompanyMonthRecord. The function's result is whatever the last insert (month
	''' 12) returned.
	''' </summary>
	Public Function ProcessCompanyMonths(ByVal vlngPKCompany As Integer, ByVal vcolTargetPeriodMonths As DRADANIX.clsPeriodMonths, ByVal vcolSourceCompanyMonths As RALNOVEL.clsCompanyMonths, ByRef rcolTargetCompanyMonths As DRADANIX.clsCompanyMonths) As Boolean
		
        Dim lintMonthNumber As Integer
        Dim lintPayDay As Integer
        Dim lenmPayDay As modEnums.qgPayDateEnum
        Dim lobjSourceCompanyMonth1 As RALNOVEL.clsCompanyMonth
        Dim lobjSourceCompanyMonth2 As RALNOVEL.clsCompanyMonth
        Dim lobjSourceCompanyMonth3 As RALNOVEL.clsCompanyMonth
        Dim lobjNewTargetCompanyMonth As DRADANIX.clsCompanyMonth
        Dim lobjTargetPeriodMonth As New DRADANIX.clsPeriodMonth
        Dim lobjSourceCompanyMonth As New RALNOVEL.clsCompanyMonth
        Const cstrThisProcedureName As String = "ProcessCompanyMonths"
		
		On Error GoTo ProcessCompanyMonths_Error
		
		' An empty source collection returns False before rcolTargetCompanyMonths is created or
		' changed. Otherwise the code reads Item(1) to Item(3) here and Item(1) to Item(12) below,
		' so it relies on the source holding twelve months.
		If vcolSourceCompanyMonths.Count = 0 Then
			
			ProcessCompanyMonths = False
			Exit Function
			
		Else
			
			'get previous three months pay dates to calculate what happens this year
			lobjSourceCompanyMonth1 = vcolSourceCompanyMonths.Item(1)
			lobjSourceCompanyMonth2 = vcolSourceCompanyMonths.Item(2)
			lobjSourceCompanyMonth3 = vcolSourceCompanyMonths.Item(3)
			
            'check which scenario applies
            If (Day(lobjSourceCompanyMonth1.PayDate) = 30 And Day(lobjSourceCompanyMonth2.PayDate) = 31 And Day(lobjSourceCompanyMonth3.PayDate) = 30) Then
                'last
                lenmPayDay = modEnums.qgPayDateEnum.qgPayDateFinal
            ElseIf (Day(lobjSourceCompanyMonth1.PayDate) = Day(lobjSourceCompanyMonth2.PayDate) And Day(lobjSourceCompanyMonth2.PayDate) = Day(lobjSourceCompanyMonth3.PayDate)) Then
                'constant
                lenmPayDay = modEnums.qgPayDateEnum.qgPayDateConstant
                lintPayDay = Day(lobjSourceCompanyMonth1.PayDate)
            Else
                lenmPayDay = modEnums.qgPayDateEnum.qgPayDateVariable
            End If
			
            'check whether is a simple insert or more complex
            If rcolTargetCompanyMonths Is Nothing Then
                rcolTargetCompanyMonths = New DRADANIX.clsCompanyMonths
            End If

            For lintMonthNumber = 1 To 12
				
                ' The new row becomes a member of the caller's collection before its fields are
                ' set and before it is inserted.
                lobjNewTargetCompanyMonth = rcolTargetCompanyMonths.Add("")
                With lobjNewTargetCompanyMonth
                    '
                    'get the target period month with the same month number
                    For Each lobjTargetPeriodMonth In vcolTargetPeriodMonths.CollectionObj
                        If lobjTargetPeriodMonth.MonthNumber = lintMonthNumber Then
                            Exit For
                        End If
                    Next lobjTargetPeriodMonth

                    .FKCompany = vlngPKCompany
                    .MonthNumber = lintMonthNumber
                    .MonthStartDate = lobjTargetPeriodMonth.MonthStartDate
                    ' DateAdd moves by one calendar year and keeps the day and month, so the new
                    ' dates keep the source day-of-month rather than its weekday.
                    .MonthEndDate = DateAdd(DateInterval.Year, 1, vcolSourceCompanyMonths.Item(lintMonthNumber).MonthEndDate)
                    .PayDate = DateAdd(DateInterval.Year, 1, vcolSourceCompanyMonths.Item(lintMonthNumber).PayDate)

                    ProcessCompanyMonths = modTarget.InsertCompanyMonthRecord(lobjNewTargetCompanyMonth)
                End With
            Next lintMonthNumber
		End If
		
		lobjTargetPeriodMonth = Nothing
        lobjSourceCompanyMonth = Nothing
        lobjSourceCompanyMonth1 = Nothing
        lobjSourceCompanyMonth2 = Nothing
        lobjSourceCompanyMonth3 = Nothing
        lobjNewTargetCompanyMonth = Nothing

        Exit Function
		
ProcessCompanyMonths_Error: 
        
		With Err
			If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
				.Source = "modProcessing." & cstrThisProcedureName
			End If
			
            .Raise(Err.Number, .Source, Err.Description)
			
		End With
	End Function

    ''' <summary>
    ''' Builds 53 target company-week rows for the new year. The pay weekday and the gaps from pay
    ''' date to week start and week end are taken from source week 52. Week 1's pay date is the
    ''' first date with that weekday on or after the start of target period week 1, and each later
    ''' week adds seven days. Start and end dates are worked back from each pay date, and the week
    ''' 52 pay date is capped. The result is whatever the last insert (week 53) returned.
    ''' </summary>
    Public Function ProcessCompanyWeeks(ByVal vlngPKCompany As Integer, ByVal vcolTargetPeriodWeeks As DRADANIX.clsPeriodWeeks, ByVal vcolSourceCompanyWeeks As RALNOVEL.clsCompanyWeeks, ByRef rcolTargetCompanyWeeks As DRADANIX.clsCompanyWeeks) As Boolean

        Dim lintWeekNumber As Integer
        Dim lintPayDayofWeek As Integer
        Dim lintBoundaryDayofWeek As Integer
        Dim ldteNewPayDate As Date
        Dim lblnJumpRequired As Boolean
        Dim lblnFirstWeek As Boolean
        Dim lintDays As Integer
        Dim lintDaysFromPayToWeekEnd As Integer
        Dim lintDaysFromPayToWeekStart As Integer
        Dim lobjSourceCompanyWeek As RALNOVEL.clsCompanyWeek
        Dim lobjNewTargetCompanyWeek As DRADANIX.clsCompanyWeek
        Dim lobjTargetPeriodWeek As New DRADANIX.clsPeriodWeek
        Dim strPayDateWeek53 As String
        Dim lstrDateCheck As String

        Const cstrThisProcedureName As String = "ProcessCompanyWeeks"

        On Error GoTo ProcessCompanyWeeks_Error

        ' An empty source returns False. Otherwise Item(52) must exist, since it is the only
        ' source week read.
        If vcolSourceCompanyWeeks.Count = 0 Then

            ProcessCompanyWeeks = False
            Exit Function

        Else

            'use week 52 of the source year to find the pay day and its offsets from the week boundaries
            lobjSourceCompanyWeek = vcolSourceCompanyWeeks.Item(52)

            With lobjSourceCompanyWeek
                lintPayDayofWeek = Weekday(.PayDate)
                ' ToOADate values differ in whole days, and the Integer assignment is allowed
                ' because Option Strict is Off. Example: pay on Friday, week starting Monday and
                ' ending Sunday gives a start gap of 4 and an end gap of -2.
                lintDaysFromPayToWeekEnd = .PayDate.ToOADate - .WeekEndDate.ToOADate
                lintDaysFromPayToWeekStart = .PayDate.ToOADate - .WeekStartDate.ToOADate
            End With

            'check whether is a simple insert or more complex
            If rcolTargetCompanyWeeks Is Nothing Then
                rcolTargetCompanyWeeks = New DRADANIX.clsCompanyWeeks
            End If

            ' This flag makes the extra one-week shift further down happen at most once.
            lblnFirstWeek = True

            For lintWeekNumber = 1 To 53

                lobjNewTargetCompanyWeek = rcolTargetCompanyWeeks.Add("")

                With lobjNewTargetCompanyWeek
                    'get start date.. need to increment the pay date up to the correct point
                    'which pay date? need to ensure consistency over 52 pay dates(?)...
                    'if the original is a friday then ensure we stay on fridays. otherwise ensure consistency.

                    If lintWeekNumber = 1 Then
                        ' Only week 1 is seeded from the target period week. Every later week
                        ' builds on the previous ldteNewPayDate.
                        ldteNewPayDate = vcolTargetPeriodWeeks.Item(1).WeekStartDate
                    End If

                    ' lblnJumpRequired starts False and is set True on both branches below, so
                    ' only week 1 does the weekday alignment and every later week adds exactly 7
                    ' days. Example: the period starts on a Wednesday and the source pays on a
                    ' Friday, so the pay date steps forward two days; if the period already starts
                    ' on a Friday it does not move.
                    If lblnJumpRequired Then
                        ldteNewPayDate = System.Date.FromOADate(ldteNewPayDate.ToOADate + 7)
                    Else
                        lintBoundaryDayofWeek = Weekday(ldteNewPayDate)

                        If lintBoundaryDayofWeek <> lintPayDayofWeek Then

                            Do Until lintBoundaryDayofWeek = lintPayDayofWeek

                                lintDays = lintDays + 1
                                ldteNewPayDate = System.Date.FromOADate(ldteNewPayDate.ToOADate + 1)

                                lintBoundaryDayofWeek = Weekday(ldteNewPayDate)

                                lblnJumpRequired = True

                            Loop
                        Else
                            lblnJumpRequired = True
                        End If
                    End If

                    'dont alter for the first week if the pay date is before the 2016 boundary
                    If ldteNewPayDate < #4/6/2016# Then
                        If lblnFirstWeek = True Then
                            ldteNewPayDate = System.Date.FromOADate(ldteNewPayDate.ToOADate + 7)
                            lblnFirstWeek = False
                        End If
                    End If

                    .FKCompany = vlngPKCompany

                    .WeekNumber = lintWeekNumber
                    ' Subtracting the gaps rebuilds the week around the pay date. With the Friday
                    ' example, the start is pay minus 4 and the end is pay minus -2, which is pay
                    ' plus 2.
                    .WeekStartDate = System.Date.FromOADate(ldteNewPayDate.ToOADate - lintDaysFromPayToWeekStart)
                    .PayDate = ldteNewPayDate
                    .WeekEndDate = System.Date.FromOADate(ldteNewPayDate.ToOADate - lintDaysFromPayToWeekEnd)

                    ' The week 52 pay date is capped at a fixed day and month in its own year. The
                    ' year is the last four characters of the dd/MM/yyyy text. The rebuilt string
                    ' uses modGeneric.DateSeparator, while the "/" in the ParseExact pattern
                    ' stands for the current culture's separator, so the two must agree or a
                    ' FormatException goes to the handler. Only PayDate is capped; the week's
                    ' start and end, and week 53, still come from the uncapped ldteNewPayDate.
                    If lintWeekNumber = 52 Then
                        'ensure consistency
                        strPayDateWeek53 = Right(VB6.Format(.PayDate, "dd/MM/yyyy"), 4)

                        lstrDateCheck = "05" & modGeneric.DateSeparator & "04" & modGeneric.DateSeparator & strPayDateWeek53

                        If .PayDate > Date.ParseExact(lstrDateCheck, "dd/MM/yyyy", Globalization.CultureInfo.CurrentCulture) Then
                            .PayDate = Date.ParseExact(lstrDateCheck, "dd/MM/yyyy", Globalization.CultureInfo.CurrentCulture)
                        End If
                    End If

                    ProcessCompanyWeeks = modTarget.InsertCompanyWeekRecord(lobjNewTargetCompanyWeek)
                End With 'new targetCW
            Next lintWeekNumber 'lintWeekNumber

            lobjTargetPeriodWeek = Nothing
        End If

        lobjSourceCompanyWeek = Nothing
        lobjNewTargetCompanyWeek = Nothing

        Exit Function

ProcessCompanyWeeks_Error:

        With Err
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
                .Source = "modProcessing." & cstrThisProcedureName
            End If

            .Raise(Err.Number, .Source, Err.Description)

        End With
    End Function

    ''' <summary>
    ''' The result is overwritten by each select and insert call, so it reports only the last of
    ''' them. gobjGlobalData.TargetDepartments is replaced on every call. Afterwards it holds the
    ''' re-read target departments if the source company had any. If not, it is empty when the
    ''' company has not been migrated, or holds the existing target departments when it has.
    ''' </summary>
    Public Function ProcessCompanyDepartments(ByVal vlngSourcePKCompany As Integer, ByVal vlngTargetPKCompany As Integer, ByVal vblnAlreadyMigrated As Boolean) As Boolean

        'process the departments:
        'if already migrated use the maint screen only objects to do the following
        '   - get current list of departments for the target company
        '   - for each department from the source:
        '       - if it exists in the target dont do anything (this should be used for HR People dept mapping)
        '       - else create a new department for the source department (this should be used when the 16-17 source db has been manually updated with department changes)
        'if it hasn't been migrated then just copy the source departments 

        Dim lobjSourceDepartments As RALNOVEL.clsDepartments
        Dim lobjSourceDepartment As RALNOVEL.clsDepartment
        Dim lobjTargetDepartment As New DRADANIX.clsDepartment
        Dim lblnDeptExists As Boolean
        Dim lstrEntityName As String

        Const cstrThisProcedureName As String = "ProcessCompanyDepartments"

        lblnDeptExists = False

        On Error GoTo ProcessCompanyDepartments_Error

        lstrEntityName = "Department"

        'always get the source company departments
        gobjGlobalData.TargetDepartments = New DRADANIX.clsDepartments
        lobjSourceDepartments = New RALNOVEL.clsDepartments
        ProcessCompanyDepartments = gobjQTACBLSource.QGoldSelectDepartmentsForCompany(vlngSourcePKCompany, lobjSourceDepartments)
        If vblnAlreadyMigrated Then
            'get existing target company departments
            gobjGlobalData.TargetDepartments.Clear()
            ProcessCompanyDepartments = gobjQTACBLTarget.QGoldSelectDepartmentsForCompany(vlngTargetPKCompany, gobjGlobalData.TargetDepartments)
        End If
        If lobjSourceDepartments.Count > 0 Then
            For Each lobjSourceDepartment In lobjSourceDepartments.CollectionObj
                If vblnAlreadyMigrated Then
                    'check whether the source department exists in the target - based on dept name
                    lblnDeptExists = False
                    For Each lobjTargetDepartment In gobjGlobalData.TargetDepartments.CollectionObj
                        ' Exact name equality is the only match key; a name that differs in any
                        ' way counts as a new department.
                        If lobjTargetDepartment.DepartmentName = lobjSourceDepartment.DepartmentName Then
                            lblnDeptExists = True
                            Exit For
                        End If
                    Next lobjTargetDepartment
                End If
                'insert the department if it doesnt exist
                If Not lblnDeptExists Then
                    ' A fresh object is needed because lobjTargetDepartment was the loop variable
                    ' over TargetDepartments. Copying into it would overwrite an existing
                    ' collection member rather than build a new row.
                    lobjTargetDepartment = New DRADANIX.clsDepartment
                    Call CopySourceToTargetDepartment(lobjSourceDepartment, lobjTargetDepartment)
                    lobjTargetDepartment.FKCompany = vlngTargetPKCompany
                    ProcessCompanyDepartments = InsertDepartmentRecord(lobjTargetDepartment)
                End If
            Next lobjSourceDepartment
            'finally reget target company departments
            gobjGlobalData.TargetDepartments.Clear()
            ProcessCompanyDepartments = gobjQTACBLTarget.QGoldSelectDepartmentsForCompany(vlngTargetPKCompany, gobjGlobalData.TargetDepartments)
        End If

        lobjSourceDepartment = Nothing
        lobjTargetDepartment = Nothing

        Exit Function

ProcessCompanyDepartments_Error:

        With Err
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
                .Source = "modProcessing." & cstrThisProcedureName
            End If

            .Raise(Err.Number, .Source, Err.Description)

        End With
    End Function

	''' <summary>
	''' Inserts exactly one P35Detail row for the target company. Its values are copied from the
	''' source company's first P35Detail row if one exists. Otherwise they come from the target
	''' DefaultCompany row plus fixed values. The insert runs even when neither select returns rows,
	''' in which case only FKCompany has been set.
	''' </summary>
	Public Function ProcessP35Details(ByVal vlngTargetPKCompany As Integer, ByVal vlngSourcePKCompany As Integer) As Boolean
		
		Dim lblnRowsSelected As Boolean
        Dim lobj1516P35Detail As New RALNOVEL.clsP35Details
        Dim lobj1617P35Detail As DRADANIX.clsP35Detail
        Dim lblnExistingDetails As Boolean
        Dim lobj1617DefaultCompanys As DRADANIX.clsDefaultCompanys
		Const cstrThisProcedureName As String = "ProcessP35Details"
		
		lblnExistingDetails = False
		
		On Error GoTo ProcessP35Details_Error

        lobj1617P35Detail = New DRADANIX.clsP35Detail
        lobj1617P35Detail.FKCompany = vlngTargetPKCompany
        lblnRowsSelected = gobjQTACBLSource.QGoldSelectEntityByFK("P35Detail", "Company", vlngSourcePKCompany, lobj1516P35Detail, "")

        ' Existing details count only when the select reports success and the collection is not
        ' empty.
        If lblnRowsSelected Then
            If lobj1516P35Detail.Count > 0 Then
                lblnExistingDetails = True
            End If
        End If

        If lblnExistingDetails Then
            With lobj1617P35Detail
                ' Only Item(1) is read; any further source P35Detail rows are ignored.
                .P14Enclosed = lobj1516P35Detail.Item(1).P14Enclosed
                .FormForEveryone = lobj1516P35Detail.Item(1).FormForEveryone
                .FreeOfTaxPayments = lobj1516P35Detail.Item(1).FreeOfTaxPayments
                .ExpensesorBenefits = lobj1516P35Detail.Item(1).ExpensesorBenefits
                .EmpOutOfUK = lobj1516P35Detail.Item(1).EmpOutOfUK
                .EmpOutOfUKIsInc = lobj1516P35Detail.Item(1).EmpOutOfUKIsInc
                .EmpPaidtoThirdParty = lobj1516P35Detail.Item(1).EmpPaidtoThirdParty
                .EmpPaidtoThirdPartyIsInc = lobj1516P35Detail.Item(1).EmpPaidtoThirdPartyIsInc
                .ServicePayments = lobj1516P35Detail.Item(1).ServicePayments
                .ServicePaymentsIsInc = lobj1516P35Detail.Item(1).ServicePaymentsIsInc
                .NoParts = lobj1516P35Detail.Item(1).NoParts
                .P11DDue = lobj1516P35Detail.Item(1).P11DDue
            End With
        Else
            lobj1617DefaultCompanys = New DRADANIX.clsDefaultCompanys
            lblnRowsSelected = gobjQTACBLTarget.QGoldSelectEntities("DefaultCompany", 2, lobj1617DefaultCompanys, Nothing, 0)

            If lblnRowsSelected Then
                ' The flags P14Enclosed (True), FormForEveryone (False), the three IsInc flags
                ' (False) and NoParts (0) are fixed. The other fields come from the first
                ' DefaultCompany row.
                With lobj1617P35Detail
                    .P14Enclosed = True
                    .FormForEveryone = False
                    .FreeOfTaxPayments = lobj1617DefaultCompanys.Item(1).FreeOfTaxPayments
                    .ExpensesorBenefits = lobj1617DefaultCompanys.Item(1).ExpensesorBenefits
                    .EmpOutOfUK = lobj1617DefaultCompanys.Item(1).EmpOutOfUK
                    .EmpOutOfUKIsInc = False
                    .EmpPaidtoThirdParty = lobj1617DefaultCompanys.Item(1).EmpPaidtoThirdParty
                    .EmpPaidtoThirdPartyIsInc = False
                    .ServicePayments = lobj1617DefaultCompanys.Item(1).ServicePayments
                    .ServicePaymentsIsInc = False
                    .NoParts = 0
                    .P11DDue = lobj1617DefaultCompanys.Item(1).P11DDue
                End With
            End If
        End If
        ' The function's result is the result of this insert alone.
        ProcessP35Details = gobjQTACBLTarget.QGoldInsertEntity("P35Detail", lobj1617P35Detail, -1)

        Exit Function
		
ProcessP35Details_Error: 
        
		With Err
			If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
				.Source = "modProcessing." & cstrThisProcedureName
			End If
			
            .Raise(Err.Number, .Source, Err.Description)
			
		End With
	End Function
	
	''' <summary>
	''' Copies every competency row of one source user to the target user, remapping the activity
	''' type. The result starts True and becomes False if the source read fails or any insert
	''' reports errors. The loop keeps going after a failed row. If the metadata lookup for the
	''' table fails, nothing is copied and True is returned.
	''' </summary>
	Public Function ProcessUserCompetency(ByVal vlngSourcePKUser As Integer, ByVal vlngTargetPKUser As Integer) As Boolean
		
		'List User Competency rows for this source user
		'For each, insert new row with the correct target FK
		
		Dim lblnRowsSelected As Boolean
        Dim lrowSourceUserCompetencyRow As BELNETIX.dstUserCompetency.tblUserCompetencyRow
        Dim lrowTargetUserCompetencyRow As dstUserCompetency.tblUserCompetencyRow
        Dim ldtbSourceUserCompetencys As BELNETIX.dstUserCompetency.tblUserCompetencyDataTable
        Dim ldtbTargetUserCompetencys As New dstUserCompetency.tblUserCompetencyDataTable
        Dim ldtblDAuditHistoryTable As System.Data.DataTable
        Dim lobjInsertErrors As List(Of clsBLLMessage)
        Dim lobj1516MetaData As CALDATIX.clsMetaData
        Dim lobjSourceUserCompetencys As New CALDATIX.clsUserCompetency
        Dim lobjTargetUserCompetencys As New OBROTOR.clsUserCompetency
        Dim lintNewPK As Integer
        Dim lintTargetFKActivityType As Integer
		
		Const cstrThisProcedureName As String = "ProcessUserCompetency"
		
		lobjInsertErrors = New List(Of clsBLLMessage)
		
        ProcessUserCompetency = True
        lblnRowsSelected = False

        ldtblDAuditHistoryTable = New System.Data.DataTable
        lobj1516MetaData = New CALDATIX.clsMetaData

		On Error GoTo ProcessUserCompetency_Error
		
        If lobj1516MetaData.GetTable(ldtblDAuditHistoryTable, "tblUserCompetency") Then
			
            ldtbSourceUserCompetencys = New BELNETIX.dstUserCompetency.tblUserCompetencyDataTable
            
			If lobjSourceUserCompetencys.GetRowsByFKUser(vlngSourcePKUser, ldtbSourceUserCompetencys) Then
				If ldtbSourceUserCompetencys.Count > 0 Then
                    
                    'load the source users into the global data...
                    Call SelectSourceUserRecords(gobjGlobalData.SourceUsers)

                    For Each lrowSourceUserCompetencyRow In ldtbSourceUserCompetencys.Rows
						
                        ' Rows are created from the target table's schema. Only the key and the
                        ' two foreign keys set below are filled, and other columns take the
                        ' DataTable defaults.
                        lrowTargetUserCompetencyRow = ldtbTargetUserCompetencys.NewRow

                        With lrowTargetUserCompetencyRow
							' The key is set to -1 rather than copied from the source row.
							.lngPKUserCompetency = -1
							.lngFKUser = vlngTargetPKUser
							
							'work out the new fkactivitytype from the source fkactivitytype...
                            Call IdentifyTargetLUActivityTypePK(lrowSourceUserCompetencyRow.lngFKActivityType, _
                                    gobjGlobalData.SourceLUActivityTypes, gobjGlobalData.TargetLUActivityTypes, lintTargetFKActivityType)

							.lngFKActivityType = lintTargetFKActivityType
						End With
						
                        Call lobjTargetUserCompetencys.InsertRow(lrowTargetUserCompetencyRow, lintNewPK, lobjInsertErrors)
                        ' Only the first message's description is logged, tagged with the source
                        ' user key.
                        If lobjInsertErrors.Count > 0 Then
                            WriteToFile("User Competency Insert failed " & lobjInsertErrors(0).MessageDescription, False, "[ for Source lngFKUSer = " & vlngSourcePKUser & "]")
							ProcessUserCompetency = False
						End If
						
					Next lrowSourceUserCompetencyRow
				End If
			Else
				ProcessUserCompetency = False
			End If
		End If
		
        ldtbSourceUserCompetencys = Nothing
        lrowTargetUserCompetencyRow = Nothing
        lrowSourceUserCompetencyRow = Nothing

        Exit Function
		
ProcessUserCompetency_Error: 
        
		With Err
			If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
				.Source = "modProcessing." & cstrThisProcedureName
			End If
			
            .Raise(Err.Number, .Source, Err.Description)
			
		End With
	End Function
	
	''' <summary>
	''' Copies every AccountDB row from source to target, remapping lngFKAccount, but only when the
	''' target table is empty. This means a second run does not add a second set of rows. It returns
	''' False if the source read fails or any insert reports errors. It returns True when the target
	''' already has rows, the source has none, or the table metadata lookup fails.
	''' </summary>
	Public Function ProcessAccountDB() As Boolean
		
		Dim lblnRowsSelected As Boolean
		Dim lblnTargetRowsSelected As Boolean
		Dim ldtblDAuditHistoryTable As System.Data.DataTable
        Dim lrowSourceAccountDBRow As BELNETIX.dstAccountDB.tblAccountDBRow
        Dim lrowTargetAccountDBRow As dstAccountDB.tblAccountDBRow
        Dim ldtbSourceAccountDB As New BELNETIX.dstAccountDB.tblAccountDBDataTable
        Dim ldtbTargetAccountDB As New dstAccountDB.tblAccountDBDataTable
        Dim lobjInsertErrors As List(Of clsBLLMessage)
        Dim lobjSourceAccountDB As New CALDATIX.clsAccountDB
        Dim lobjTargetAccountDB As New OBROTOR.clsAccountDB
        Dim lobj1516MetaData As CALDATIX.clsMetaData
        Dim llngNewPK As Integer
        Dim ldtbSourceAccounts As BELNETIX.dstAccount.tblAccountDataTable
        Dim lrowTargetAccounts As dstAccount.tblAccountDataTable
        Dim llngTargetFKAccount As Integer
		
		Const cstrThisProcedureName As String = "ProcessAccountDB"
		
        lobjInsertErrors = New List(Of clsBLLMessage)

		lblnTargetRowsSelected = False
		ProcessAccountDB = True
		lblnRowsSelected = False
		
        ldtblDAuditHistoryTable = New System.Data.DataTable
        lobj1516MetaData = New CALDATIX.clsMetaData

		On Error GoTo ProcessAccountDB_Error
		
        If lobj1516MetaData.GetTable(ldtblDAuditHistoryTable, "tblAccountDB") Then
            'check for existing rows
            If lobjTargetAccountDB.GetAccountDBRows(ldtbTargetAccountDB) Then
                If ldtbTargetAccountDB.Count > 0 Then
                    lblnTargetRowsSelected = True
                End If
            End If

            If Not lblnTargetRowsSelected Then
                'there is no existing target row so we can select the source row and recreate for the target
                If lobjSourceAccountDB.GetAccountDBRows(ldtbSourceAccountDB) Then
                    If ldtbSourceAccountDB.Count > 0 Then

                        ' The source and target account tables are loaded once, before the loop,
                        ' for IdentifyTargetAccountPK to map each row's account key.
                        SelectSourceAccountRecords(ldtbSourceAccounts)
                        SelectTargetAccountRecords(lrowTargetAccounts)
                        For Each lrowSourceAccountDBRow In ldtbSourceAccountDB.Rows
                            ' New rows come from the target table's schema, and only lngFKAccount
                            ' is set before insert.
                            lrowTargetAccountDBRow = ldtbTargetAccountDB.NewRow

                            'get the target Acount pk from the source account pk...

                            Call IdentifyTargetAccountPK(lrowSourceAccountDBRow.lngFKAccount, ldtbSourceAccounts, lrowTargetAccounts, llngTargetFKAccount)

                            lrowTargetAccountDBRow.lngFKAccount = llngTargetFKAccount
                            Call lobjTargetAccountDB.InsertRow(lrowTargetAccountDBRow, llngNewPK, lobjInsertErrors)
                            If lobjInsertErrors.Count > 0 Then
                                ' The log entry does not identify which source row failed; every
                                ' insert still runs.
                                WriteToFile("Account DB Insert failed " & lobjInsertErrors(0).MessageDescription, False, "[ for Source ]")
                                ProcessAccountDB = False
                            End If

                        Next lrowSourceAccountDBRow

                    End If 'more than one source row
                Else
                    ProcessAccountDB = False
                End If
            End If 'no target rows
        End If 'got the table defn

        ldtbSourceAccountDB = Nothing
        lrowTargetAccountDBRow = Nothing
        lrowSourceAccountDBRow = Nothing

        Exit Function
		
ProcessAccountDB_Error: 
        
		With Err
			If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
				.Source = "modProcessing." & cstrThisProcedureName
			End If
			
            .Raise(Err.Number, .Source, Err.Description)
			
		End With
	End Function
End Module
