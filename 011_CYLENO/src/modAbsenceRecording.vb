' Works out linked sickness periods (PIW) and average weekly earnings for an employee. It reads
' pays, pay-sick records, last-year pays, employee records and SMP records through gobjDRADANIX,
' mostly for the employee held in gobjGlobalData. For earnings, FindPreviousPayDate snaps target
' dates onto real pay dates, and ReturnPayDateWithGrossPay and CalculateMonthlyDivisor shape the
' reference window. CalcLastYearPayAvgWeeklyEarning then adds last-year pays to the running
' totals, and CalculateAvgEarningsOverPeriod or inline formulas turn the totals into a weekly
' figure. For sickness, SetPIWForPaySick must set a record's StartPIW before FindLinkedPIW,
' FindSickWeeks or FindLastYearPayPIW compare it against stored records within 57 days, carrying
' forward weeks, waiting days and earnings. Every routine except CalculateWaitingDays re-raises
' its errors with this module's name in the source.
Imports DRADANIX

Module modAbsenceRecording
	
	''' <summary>
	''' Prefix written into Err.Source by each error handler, so a caller can see which routine in
	''' this module raised the error.
	''' </summary>
	Private Const mstr_MODULE_NAME As String = "modAbsenceRecording"

  '-----------------------------------------------------------------------------------------------------------
  Public Function FindPreviousPayDate(ByRef rdtmPayDate As Date, ByVal vlngPKEmployee As Long, ByVal vblnSSP As Boolean) As Boolean
    'This function finds the previous pay date in the pay table and compares it with what it has been passed. The date that is closest and
    'before the passed date is then returned.
    '-----------------------------------------------------------------------------------------------------------
    On Error GoTo PROC_ERR

    Dim lngIterator As Integer
    Dim lngPreviousPayLoop As Integer
    Dim lngDays As Integer
    Dim datPrevPayDate As Date
    Dim objLastYearPays As clsLastYearPays
    Dim objPays As clsPays
    Dim objPay As clsPay
    Dim lngPKEmployee As Integer

    lngPKEmployee = vlngPKEmployee
    ' Start the best distance at 365 days, so a pay 365 or more days before the target can never
    ' be chosen, even when it is the only one.
    lngDays = 365
    ' If no pay qualifies, this DateNotDefined value is what gets written back into rdtmPayDate at
    ' the end, so callers lose their input date on failure.
    datPrevPayDate = DateNotDefined()

    objPays = New clsPays
    ' The load result doubles as the function result; when the load succeeds it is reset to False
    ' below and becomes True again only when a qualifying pay is found.
    FindPreviousPayDate = gobjDRADANIX.QGoldSelectPayForEmployee(lngPKEmployee, objPays)


    If FindPreviousPayDate Then
      FindPreviousPayDate = False
      For Each objPay In objPays.CollectionObj
        ' DateDiff counts days from the pay to the target, so pays before the target give positive
        ' values and a pay on the target day gives 0. With pays 3, 17 and 31 days before the
        ' target, the pay 3 days before is kept.
        lngPreviousPayLoop = DateDiff(Microsoft.VisualBasic.DateInterval.Day, objPay.PayDate, rdtmPayDate)
        ' Because the test is strict, when two pays are equally close, the one met first in the
        ' collection is kept; pays after the target give negative values and are skipped.
        If lngPreviousPayLoop < lngDays And lngPreviousPayLoop >= 0 Then
          lngDays = lngPreviousPayLoop
          datPrevPayDate = objPay.PayDate
          FindPreviousPayDate = True
        End If
      Next objPay
    End If

    ' Last-year pays are consulted only when no current-year pay qualified, so a close last-year
    ' pay never displaces a current pay that is further away.
    If Not FindPreviousPayDate Then
      objLastYearPays = New clsLastYearPays


      ' This lookup uses the current employee from gobjGlobalData rather than vlngPKEmployee, so
      ' both must refer to the same person for the fallback to be meaningful.
      If gobjDRADANIX.QGoldSelectLastYearPaysLatestbyEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, objLastYearPays) Then
        ' Walks the last-year collection from its last item back to its first; on ties the first
        ' one met, the higher index, is kept.
        For lngIterator = objLastYearPays.Count To 1 Step -1
          lngPreviousPayLoop = DateDiff(Microsoft.VisualBasic.DateInterval.Day, objLastYearPays.Item(lngIterator).PayDate, rdtmPayDate)
          If lngPreviousPayLoop < lngDays And lngPreviousPayLoop >= 0 Then
            lngDays = lngPreviousPayLoop
            datPrevPayDate = objLastYearPays.Item(lngIterator).PayDate
            FindPreviousPayDate = True
          End If
        Next lngIterator

      End If
    End If

    ' Always assigns, so on success rdtmPayDate holds the chosen pay date and on failure it holds
    ' DateNotDefined.
    rdtmPayDate = datPrevPayDate


PROC_EXIT:
    Exit Function

PROC_ERR:
    ' The source check is case-insensitive because of UCase; only errors whose source is exactly
    ' that name are relabelled with module and routine, and other sources pass through unchanged.
    If UCase(Err.Source) = "CYLENO" Then
      Err.Source = mstr_MODULE_NAME & ".FindPreviousPayDate"
    End If
    ' Raising inside the active handler passes the error straight to the caller, so control does
    ' not come back here.
    Err.Raise(Err.Number, Err.Source, Err.Description)
    GoTo PROC_EXIT

  End Function

  '-----------------------------------------------------------------------------------------------------------
  Public Function CalculateAverageWeeklyEarnings(ByRef rdblAverageWeeklyEarnings As Double, ByRef rdtmPayDate As Date, ByVal vlngPKEmployee As Long, ByVal vlngTaxWm As Integer, ByRef rlngDivisor As Integer, Optional ByVal vblnSSP As Boolean = False) As Boolean
    '-----------------------------------------------------------------------------------------------------------
    On Error GoTo PROC_ERR

    ' Set when pays in the window carry more than one FKLUPayFrequency; the main path then returns
    ' False instead of averaging mixed frequencies.
    Dim blnVariablePayFrequency As Boolean
    Dim datPaydayEndRP As Date
    Dim blnLastYearPay As Boolean
    Dim datFinalStartDate As Date
    Dim dblGrosspay As Double
    Dim dblTotalGrosspay As Double
    Dim objPayFrequency As clsLUPayFrequencys
    Dim datFinalEndDate As Date
    Dim objPayNIs As clsPayNIs
    Dim objPays As clsPays
    Dim enumPayFrequency As qgPayFrequencyEnum
    Dim lngPaydayPayLoop As Integer
    Dim lngPayLoop As Integer
    Dim lngPKEmployee As Integer
    Dim objPay As clsPay
    Dim objPayNI As clsPayNI
    Dim dblMonths As Double
    Dim strPayFrequency As String
    Dim strPeriod As String = ""
    Dim datPeriodEnd As Date
    Dim dblNumberOfSickWeeks As Double
    Dim lngWaitingDays As Integer
    ' A throwaway sick record built from the form's dates; it exists only so the linked-PIW lookup
    ' below can compare it with stored records.
    Dim objPaySick As New clsPaySick
    Dim objPaySicks As clsPaySicks
    Dim datPeriodStart As Date
    Dim datPrevPeriodStart As Date
    Dim blnSSPNotDue As Boolean
    Dim dblAverageWeeklyEarnings As Double


    'Set period start and end to 1st and last day of current pay period.
    If frmPayAdditionDeductions.mecStartDate.Text = DateEmpty() Or _
             frmPayAdditionDeductions.mecEndDate.Text = DateEmpty() Then

      ' When either form date is empty, the current pay period bounds for the tax week or month
      ' are fetched, so a missing sick start or end can default to the period edge.
      Call ReturnPayPeriodStartAndEnd(vlngTaxWm, vlngPKEmployee, datPeriodStart, datPeriodEnd, 0, DraleRix.AutoEnrolment.Enums.PayPeriodPRPType.UsePayPeriodEndDate)
    End If

    ' Each bound is taken from the form when filled in, otherwise from the pay period, so a
    ' half-filled form mixes a typed date with a period edge.
    If frmPayAdditionDeductions.mecStartDate.Text = DateEmpty() Then
      ' Only the date part is stored as the sickness start.
      objPaySick.SickStartDate = datPeriodStart.Date
    Else
      objPaySick.SickStartDate = CDate(frmPayAdditionDeductions.mecStartDate.Text)
    End If
    If frmPayAdditionDeductions.mecEndDate.Text = DateEmpty() Then
      objPaySick.SickEndDate = datPeriodEnd.Date
    Else
      objPaySick.SickEndDate = CDate(frmPayAdditionDeductions.mecEndDate.Text)
    End If
    ' Must run before FindLinkedPIW, because that routine measures the gap using this record's
    ' StartPIW, which is set here.
    Call SetPIWForPaySick(objPaySick)

    objPaySicks = New clsPaySicks
    ' Linked earnings are reused only when the caller asked for the SSP variant and FindLinkedPIW
    ' found a link; otherwise the full pay-based calculation below runs.
    If FindLinkedPIW(objPaySick, objPaySicks, blnSSPNotDue, datPrevPeriodStart, dblNumberOfSickWeeks, strPeriod, lngWaitingDays, False, dblAverageWeeklyEarnings, blnLastYearPay) And vblnSSP Then
      'get use the average weekly earning from the last pay run for any subsequent pay runs.
      If dblAverageWeeklyEarnings > 0 Then
        rdblAverageWeeklyEarnings = dblAverageWeeklyEarnings
        CalculateAverageWeeklyEarnings = True
      End If
    End If

    ' Reached when no linked earnings were reused, or when the linked figure was zero or less.
    If Not CalculateAverageWeeklyEarnings Then
      ' The window end starts as the caller's pay date and is then moved onto an actual pay date.
      datFinalEndDate = rdtmPayDate
      lngPKEmployee = vlngPKEmployee
      objPays = New clsPays
      objPayFrequency = New clsLUPayFrequencys

      'Added Gold version of entity class to enable the valuelist functionality
      If gobjDRADANIX.QGoldSelectPayForEmployee(lngPKEmployee, objPays) Then


        ' Moves datFinalEndDate back to the latest pay on or before it; if none exists, nothing is
        ' calculated and the function returns False.
        If FindPreviousPayDate(datFinalEndDate, lngPKEmployee, vblnSSP) Then
          'Add approx next 2 pay dates
          datFinalStartDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, -56, datFinalEndDate)

          ' If the pay on or before the provisional start had zero gross and an earlier pay had
          ' gross, the start is moved back to that earlier pay, widening the window past periods
          ' with no earnings.
          If ReturnPayDateWithGrossPay(datFinalStartDate, lngPKEmployee, datPaydayEndRP) = True Then
            datFinalStartDate = datPaydayEndRP

          End If

          ' Snaps the start onto the nearest pay on or before it. If none is found, the SSP-only
          ' branch below counts every pay up to the end date instead.
          If FindPreviousPayDate(datFinalStartDate, lngPKEmployee, vblnSSP) Then
            CalculateAverageWeeklyEarnings = True
            enumPayFrequency = -1
            ' Weeks in the window are the whole weeks between the two pay dates; 56 days gives 8,
            ' and 60 days also gives 8 because Int drops the remainder.
            lngPayLoop = DateDiff(Microsoft.VisualBasic.DateInterval.Day, datFinalStartDate, datFinalEndDate)
            lngPayLoop = Int(lngPayLoop / 7)
            ' Month count for monthly-type frequencies; windows under 73 days always give 2 (see
            ' CalculateMonthlyDivisor).
            lngPaydayPayLoop = CalculateMonthlyDivisor(datFinalStartDate, datFinalEndDate)

            For Each objPay In objPays.CollectionObj
              With objPay
                ' The window is open at the start and closed at the end, so the start pay itself
                ' is excluded; pays with PayStatus 4 are left out.
                If (.PayDate > datFinalStartDate) And (.PayDate <= datFinalEndDate) And (.PayStatus <> 4) Then
                  dblGrosspay = 0
                  objPayNIs = New clsPayNIs
                  'Changed the filter field from "PayID" to "PayNI"
                  If gobjDRADANIX.QGoldSelectEntityByFK("PayNI", "Pay", objPay.PKPay, objPayNIs, "") Then
                    For Each objPayNI In objPayNIs.CollectionObj
                      dblGrosspay = dblGrosspay + objPayNI.NIGrs
                    Next objPayNI
                  End If

                  dblTotalGrosspay = dblTotalGrosspay + dblGrosspay
                  ' The first pay in the window fixes the frequency, marked unset by -1; any later
                  ' pay with a different frequency flags the window as variable.
                  If enumPayFrequency = -1 Then
                    enumPayFrequency = (.FKLUPayFrequency)
                  End If
                  If enumPayFrequency <> .FKLUPayFrequency Then
                    blnVariablePayFrequency = True
                  End If
                End If
              End With
            Next objPay
            ' The last-year lookup below uses a fixed 56-day window ending at the end pay, not the
            ' start adjusted above, so its pays are judged against a possibly narrower range.
            datFinalStartDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, -56, datFinalEndDate)

            ' Adds any last-year pays in that window to dblTotalGrosspay and may set the variable
            ' flag. Its pay count goes into dblMonths, which this path does not use as a divisor.
            Call CalcLastYearPayAvgWeeklyEarning(lngPKEmployee, datFinalStartDate, datFinalEndDate, dblTotalGrosspay, blnVariablePayFrequency, enumPayFrequency, dblMonths)

            If Not blnVariablePayFrequency Then
              'Added Gold version of entity class to enable the valuelist functionality
              'Replace Num with 1 here as enumPayFrequency might have to be set to Monthly if irregularly paid.
              enumPayFrequency = gobjDRADANIX.QGoldSelectEntity("LUPayFrequency", enumPayFrequency, objPayFrequency)
              strPayFrequency = objPayFrequency.Item(1).PayFrequency
              Select Case strPayFrequency
                ' Weekly-type pays are averaged over whole weeks. For example, 2000.00 gross over
                ' 8 weeks gives 250, minus the small offset before formatting. The SSP variant
                ' subtracts a larger offset and keeps four places instead of five.
                Case "Weekly", "2-weekly", "4-weekly"
                  If Not vblnSSP Then
                    rdblAverageWeeklyEarnings = FormatString(CStr((dblTotalGrosspay / lngPayLoop) - 0.000005), "0.00000")
                  Else
                    rdblAverageWeeklyEarnings = FormatString(CStr((dblTotalGrosspay / lngPayLoop) - 0.00005), "0.0000")
                  End If
                  ' The divisor used is handed back so callers can show or reuse it.
                  rlngDivisor = lngPayLoop
                Case "Monthly", "Quarterly", "Annual", "Half-Yearly"
                  If Not vblnSSP Then
                    ' Monthly-type pays are averaged per month, then turned weekly by ×12/52. For
                    ' example, 4000.00 over 2 months gives 2000 × 12 / 52 = 461.538…, and the
                    ' outer Format gives 461.54.
                    rdblAverageWeeklyEarnings = Format(CDbl(FormatString(CStr(((dblTotalGrosspay / lngPaydayPayLoop) * 12 / 52) - 0.000005), "0.00000")), "0.00")
                  Else
                    rdblAverageWeeklyEarnings = Format(CDbl(FormatString(CStr(((dblTotalGrosspay / lngPaydayPayLoop) * 12 / 52) - 0.00005), "0.0000")), "0.00")
                  End If
                  ' A frequency name matching neither case assigns no earnings and no divisor, but
                  ' the result stays True until the zero check at the end.
                  rlngDivisor = lngPaydayPayLoop
              End Select

            Else
              ' Mixed frequencies give no figure from this path.
              CalculateAverageWeeklyEarnings = False
            End If
          Else
            ' Reached when no pay lies on or before the 56-day start. Only the SSP variant has a
            ' fallback, which averages all pays up to the end date per payment.
            If vblnSSP Then
              For Each objPay In objPays.CollectionObj
                With objPay
                  ' There is no lower date bound here, so every non-status-4 pay on or before the
                  ' end date counts, and each one adds 1 to dblMonths as the divisor.
                  If (.PayDate <= datFinalEndDate) And (.PayStatus <> 4) Then
                    CalculateAverageWeeklyEarnings = True
                    dblGrosspay = 0
                    dblMonths = dblMonths + 1
                    objPayNIs = New clsPayNIs
                    'Changed the filter field from "PayID" to "PayNI"
                    If gobjDRADANIX.QGoldSelectEntityByFK("PayNI", "Pay", objPay.PKPay, objPayNIs, "") Then
                      For Each objPayNI In objPayNIs.CollectionObj
                        dblGrosspay = dblGrosspay + objPayNI.NIGrs
                      Next objPayNI
                    End If

                    dblTotalGrosspay = dblTotalGrosspay + dblGrosspay
                    ' In this branch enumPayFrequency was never set to -1, so an unset value is
                    ' recognised either as -1 or as qgPayFrequencyNone.
                    If enumPayFrequency = -1 Or enumPayFrequency = qgPayFrequencyEnum.qgPayFrequencyNone Then
                      enumPayFrequency = (objPay.FKLUPayFrequency)
                    End If
                    If enumPayFrequency <> .FKLUPayFrequency Then
                      blnVariablePayFrequency = True
                    End If
                  End If
                End With
              Next objPay
              datFinalStartDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, -56, datFinalEndDate)

              Call CalcLastYearPayAvgWeeklyEarning(lngPKEmployee, datFinalStartDate, datFinalEndDate, dblTotalGrosspay, blnVariablePayFrequency, enumPayFrequency, dblMonths)

              If Not blnVariablePayFrequency Then
                ' Divides total gross by the count of payments, applying ×12/52 for monthly-type
                ' frequencies. dblMonths is at least 1 here whenever any pay matched.
                Call CalculateAvgEarningsOverPeriod(enumPayFrequency, rdblAverageWeeklyEarnings, dblMonths, dblTotalGrosspay)
              End If
            End If
          End If
        End If
      Else
        ' No current pays at all, so only last-year pays in the 56 days ending at the caller's pay
        ' date are averaged.
        datFinalStartDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, -56, datFinalEndDate)

        CalculateAverageWeeklyEarnings = CalcLastYearPayAvgWeeklyEarning(lngPKEmployee, datFinalStartDate, datFinalEndDate, dblTotalGrosspay, blnVariablePayFrequency, enumPayFrequency, dblMonths)
        ' Requires at least one last-year payment so the divisor is never zero.
        If Not blnVariablePayFrequency And dblMonths > 0 Then
          Select Case enumPayFrequency
            Case qgPayFrequencyEnum.qgPayFrequencyWeekly
              ' The payment count is scaled before dividing. Two four-weekly payments of 1000.00
              ' give a divisor of 8 and 250 per week, and eight weekly payments give a divisor of
              ' 16.
              dblMonths = dblMonths * 2
            Case qgPayFrequencyEnum.qgPayFrequencyFourWeekly
              dblMonths = dblMonths * 4
          End Select
          Call CalculateAvgEarningsOverPeriod(enumPayFrequency, rdblAverageWeeklyEarnings, dblMonths, dblTotalGrosspay)
        End If

      End If
    End If
    ' Whatever rdblAverageWeeklyEarnings holds is tested, including the caller's value if no
    ' branch above assigned it; anything that rounds to 0.00 turns the result False.
    If CDbl(Format(rdblAverageWeeklyEarnings, "0.00")) = 0 Then
      CalculateAverageWeeklyEarnings = False
    End If

PROC_EXIT:
    Exit Function

PROC_ERR:
    If UCase(Err.Source) = "CYLENO" Then
      Err.Source = mstr_MODULE_NAME & ".CalculateAverageWeeklyEarnings"
    End If
    Err.Raise(Err.Number, Err.Source, Err.Description)
    GoTo PROC_EXIT

  End Function

  '-----------------------------------------------------------------------------------------------------------
  Public Function ReturnPayDateWithGrossPay(ByVal vdtmPaydayStartRP As Date, ByVal vlngPKEmployee As Long, ByRef rdtmNewStartPeriod As Date) As Integer
    '-----------------------------------------------------------------------------------------------------------
    Dim objPays As clsPays
    Dim intIterator As Integer
    Dim blnFoundLastYear As Boolean
    Dim blnFoundNewStartDate As Boolean

    On Error GoTo PROC_ERR

    blnFoundLastYear = False
    ' Returns a date only when the pay on or before the given start had zero gross and some
    ' earlier pay had gross; otherwise rdtmNewStartPeriod is left as passed.
    objPays = New clsPays

    If gobjDRADANIX.QGoldSelectPayForEmployee(vlngPKEmployee, objPays) Then
      ' Walks from the collection's last item to its first, skipping pays dated after
      ' vdtmPaydayStartRP until the first one on or before it.
      For intIterator = objPays.Count To 1 Step -1
        If blnFoundLastYear = False Then
          If objPays.Item(intIterator).PayDate <= vdtmPaydayStartRP Then
            ' The first pay on or before the date decides: non-zero gross means no move is needed,
            ' so the search stops and returns not found.
            If objPays.Item(intIterator).GrossPay = 0 Then
              blnFoundLastYear = True
            Else
              Exit For
            End If
          End If
        Else
          ' After a zero-gross pay, further back pays are searched for the first with positive
          ' gross. With pays 56, 63 and 70 days back grossing 0, 0 and 500, the pay 70 days back
          ' is returned.
          If objPays.Item(intIterator).GrossPay > 0 Then
            rdtmNewStartPeriod = objPays.Item(intIterator).PayDate
            blnFoundNewStartDate = True
            Exit For
          End If
        End If
      Next intIterator
    End If

    ' The Boolean result goes out through an Integer return type, so a find gives -1 (True) and no
    ' find gives 0.
    Return blnFoundNewStartDate

PROC_EXIT:
    Exit Function

PROC_ERR:
    If UCase(Err.Source) = "CYLENO" Then
      Err.Source = mstr_MODULE_NAME & ".ReturnPayDateWithGrossPay"
    End If
    Err.Raise(Err.Number, Err.Source, Err.Description)
    GoTo PROC_EXIT

  End Function

  ''' <summary>
  ''' Counts how many months of pay a window from dtmStartDate to dtmEndDate covers, for averaging
  ''' monthly-type earnings. Part months count when enough of them lies inside the window. Neither
  ''' ByRef date is changed.
  ''' </summary>
  Public Function CalculateMonthlyDivisor(ByRef dtmStartDate As Date, ByRef dtmEndDate As Date) As Integer
    Dim lngDays As Integer
    On Error GoTo PROC_ERR
    lngDays = DateDiff(Microsoft.VisualBasic.DateInterval.Day, dtmStartDate, dtmEndDate)

    ' Windows shorter than 73 days are treated as exactly two months without looking at the
    ' calendar.
    If lngDays < 73 Then
      CalculateMonthlyDivisor = 2
    Else
      CalculateMonthlyDivisor = 0
      ' The end month counts when the window reaches at least day 16, or day 15 in February.
      If DatePart(Microsoft.VisualBasic.DateInterval.Day, dtmEndDate) >= 16 And Month(dtmEndDate) <> 2 Then CalculateMonthlyDivisor = CalculateMonthlyDivisor + 1
      If DatePart(Microsoft.VisualBasic.DateInterval.Day, dtmEndDate) >= 15 And Month(dtmEndDate) = 2 Then CalculateMonthlyDivisor = CalculateMonthlyDivisor + 1
      ' The start month counts when the window starts early enough for that month's length: by day
      ' 16 in 31-day months, day 15 in 30-day months, and day 15 or 14 in February depending on
      ' the year.
      Select Case Month(dtmStartDate)
        Case 1, 3, 5, 7, 8, 10, 12
          If DatePart(Microsoft.VisualBasic.DateInterval.Day, dtmStartDate) <= 16 Then CalculateMonthlyDivisor = CalculateMonthlyDivisor + 1
        Case 4, 6, 9, 11
          If DatePart(Microsoft.VisualBasic.DateInterval.Day, dtmStartDate) <= 15 Then CalculateMonthlyDivisor = CalculateMonthlyDivisor + 1
        Case 2
          ' Leap years are taken as years divisible by 4, with no century rule.
          If Year(dtmStartDate) Mod 4 = 0 Then
            If DatePart(Microsoft.VisualBasic.DateInterval.Day, dtmStartDate) <= 15 Then CalculateMonthlyDivisor = CalculateMonthlyDivisor + 1
          Else
            If DatePart(Microsoft.VisualBasic.DateInterval.Day, dtmStartDate) <= 14 Then CalculateMonthlyDivisor = CalculateMonthlyDivisor + 1
          End If
      End Select

      ' An end month not after the start month means the window crosses a year end, so 12 is added
      ' before subtracting.
      If Month(dtmEndDate) - Month(dtmStartDate) <= 0 Then
        CalculateMonthlyDivisor = CalculateMonthlyDivisor + 12
      End If
      ' Adds the whole months strictly between the two. Start day 10 of month 3 to day 20 of month
      ' 6 gives 1 + 1 + 2 = 4. Day 20 of month 11 to day 15 of month 2 gives 1 + 0 + 12 − 10 = 3.
      CalculateMonthlyDivisor = CalculateMonthlyDivisor + (Month(dtmEndDate) - Month(dtmStartDate) - 1)
    End If

PROC_EXIT:
    Exit Function

PROC_ERR:
    If UCase(Err.Source) = "CYLENO" Then
      Err.Source = mstr_MODULE_NAME & ".CalculateMonthlyDivisor"
    End If
    Err.Raise(Err.Number, Err.Source, Err.Description)
    GoTo PROC_EXIT

  End Function

  '-----------------------------------------------------------------------------------------------------------
  Public Function SharedPLCalculateAverageWeeklyEarnings(ByRef rdblAverageWeeklyEarnings As Double, ByRef rdtmPayDate As Date, ByVal vobjPay As clsPay, Optional ByVal vblnSSP As Boolean = False) As Boolean
    '-----------------------------------------------------------------------------------------------------------
    On Error GoTo PROC_ERR

    Dim blnVariablePayFrequency As Boolean
    Dim datFinalStartDate As Date
    Dim dblGrosspay As Double
    Dim dblTotalGrosspay As Double
    Dim objPayFrequency As clsLUPayFrequencys
    Dim datFinalEndDate As Date
    Dim objPayNIs As clsPayNIs
    Dim objPays As clsPays
    Dim enumPayFrequency As qgPayFrequencyEnum
    Dim lngPaydayPayLoop As Integer
    Dim lngPayLoop As Integer
    Dim lngPKEmployee As Integer
    Dim objPay As clsPay
    Dim objPayNI As clsPayNI
    Dim dblMonths As Double
    Dim strPayFrequency As String
    Dim strPeriod As String = ""

    With vobjPay
      ' Only FKEmployee is taken from vobjPay. Unlike CalculateAverageWeeklyEarnings, there is no
      ' linked-PIW reuse, no zero-gross start adjustment, no divisor output and no final zero
      ' check.
      SharedPLCalculateAverageWeeklyEarnings = False
      If Not SharedPLCalculateAverageWeeklyEarnings Then
        datFinalEndDate = rdtmPayDate
        lngPKEmployee = .FKEmployee
        objPays = New clsPays
        objPayFrequency = New clsLUPayFrequencys

        'Added Gold version of entity class to enable the valuelist functionality
        If gobjDRADANIX.QGoldSelectPayForEmployee(lngPKEmployee, objPays) Then


          ' If either FindPreviousPayDate call fails, this routine returns False; it has no
          ' count-based fallback.
          If FindPreviousPayDate(datFinalEndDate, lngPKEmployee, vblnSSP) Then
            'Add approx next 2 pay dates
            datFinalStartDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, -56, datFinalEndDate)
            If FindPreviousPayDate(datFinalStartDate, lngPKEmployee, vblnSSP) Then
              SharedPLCalculateAverageWeeklyEarnings = True
              enumPayFrequency = -1
              lngPayLoop = DateDiff(Microsoft.VisualBasic.DateInterval.Day, datFinalStartDate, datFinalEndDate)
              lngPayLoop = Int(lngPayLoop / 7)
              lngPaydayPayLoop = CalculateMonthlyDivisor(datFinalStartDate, datFinalEndDate)

              For Each objPay In objPays.CollectionObj
                With objPay
                  ' Same window rules as the main calculation: after the start pay, up to and
                  ' including the end pay, and PayStatus 4 excluded.
                  If (.PayDate > datFinalStartDate) And (.PayDate <= datFinalEndDate) And (.PayStatus <> 4) Then
                    dblGrosspay = 0
                    objPayNIs = New clsPayNIs
                    If gobjDRADANIX.QGoldSelectEntityByFK("PayNI", "Pay", objPay.PKPay, objPayNIs, "") Then
                      For Each objPayNI In objPayNIs.CollectionObj
                        dblGrosspay = dblGrosspay + objPayNI.NIGrs
                      Next objPayNI
                    End If

                    dblTotalGrosspay = dblTotalGrosspay + dblGrosspay
                    If enumPayFrequency = -1 Then
                      enumPayFrequency = (.FKLUPayFrequency)
                    End If
                    If enumPayFrequency <> .FKLUPayFrequency Then
                      blnVariablePayFrequency = True
                    End If
                  End If
                End With
              Next objPay
              ' As in CalculateAverageWeeklyEarnings, last-year pays are judged against a fixed
              ' 56-day window, not the snapped start.
              datFinalStartDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, -56, datFinalEndDate)

              Call CalcLastYearPayAvgWeeklyEarning(lngPKEmployee, datFinalStartDate, datFinalEndDate, dblTotalGrosspay, blnVariablePayFrequency, enumPayFrequency, dblMonths)

              If Not blnVariablePayFrequency Then
                'Replace Num with 1 here as enumPayFrequency might have to be set to Monthly if irregularly paid.
                'Added Gold version of entity class to enable the valuelist functionality
                enumPayFrequency = gobjDRADANIX.QGoldSelectEntity("LUPayFrequency", enumPayFrequency, objPayFrequency)
                strPayFrequency = objPayFrequency.Item(1).PayFrequency

                Select Case strPayFrequency
                  Case "Weekly", "2-weekly", "4-weekly"
                    If Not vblnSSP Then
                      rdblAverageWeeklyEarnings = FormatString(CStr((dblTotalGrosspay / lngPayLoop) - 0.000005), "0.00000")
                    Else
                      rdblAverageWeeklyEarnings = FormatString(CStr((dblTotalGrosspay / lngPayLoop) - 0.00005), "0.0000")
                    End If
                  Case "Monthly", "Quarterly", "Annual", "Half-Yearly"
                    If Not vblnSSP Then
                      ' Unlike the main calculation, the non-SSP monthly result is not re-rounded
                      ' to two places, so five decimals can remain.
                      rdblAverageWeeklyEarnings = FormatString(CStr(((dblTotalGrosspay / lngPaydayPayLoop) * 12 / 52) - 0.000005), "0.00000")
                    Else
                      rdblAverageWeeklyEarnings = FormatString(CStr(((dblTotalGrosspay / lngPaydayPayLoop) * 12 / 52) - 0.00005), "0.0000")
                    End If
                End Select

              Else
                SharedPLCalculateAverageWeeklyEarnings = False
              End If

            End If
          End If

        Else
          ' No current pays: only last-year pays in the 56 days before rdtmPayDate are used,
          ' divided per payment without the weekly or four-weekly scaling the main calculation
          ' applies.
          datFinalStartDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, -56, datFinalEndDate)

          SharedPLCalculateAverageWeeklyEarnings = CalcLastYearPayAvgWeeklyEarning(lngPKEmployee, datFinalStartDate, datFinalEndDate, dblTotalGrosspay, blnVariablePayFrequency, enumPayFrequency, dblMonths)
          If Not blnVariablePayFrequency And dblMonths > 0 Then
            Call CalculateAvgEarningsOverPeriod(enumPayFrequency, rdblAverageWeeklyEarnings, dblMonths, dblTotalGrosspay)

          End If
        End If
      End If
    End With

PROC_EXIT:
    Exit Function

PROC_ERR:
    If UCase(Err.Source) = "CYLENO" Then
      Err.Source = mstr_MODULE_NAME & ".SharedPLCalculateAverageWeeklyEarnings"
    End If
    Err.Raise(Err.Number, Err.Source, Err.Description)
    GoTo PROC_EXIT

  End Function

  '-----------------------------------------------------------------------------------------------------------
  Public Function ASPPCalculateAverageWeeklyEarnings(ByRef rdblAverageWeeklyEarnings As Double, ByRef rdtmPayDate As Date, ByVal vobjPay As clsPay, Optional ByVal vblnSSP As Boolean = False) As Boolean
    '-----------------------------------------------------------------------------------------------------------
    On Error GoTo PROC_ERR

    Dim blnVariablePayFrequency As Boolean
    Dim datFinalStartDate As Date
    Dim dblGrosspay As Double
    Dim dblTotalGrosspay As Double
    Dim objPayFrequency As clsLUPayFrequencys
    Dim datFinalEndDate As Date
    Dim objPayNIs As clsPayNIs
    Dim objPays As clsPays
    Dim enumPayFrequency As qgPayFrequencyEnum
    Dim lngPaydayPayLoop As Integer
    Dim lngPayLoop As Integer
    Dim lngPKEmployee As Integer
    Dim objPay As clsPay
    Dim objPayNI As clsPayNI
    Dim dblMonths As Double
    Dim strPayFrequency As String
    Dim strPeriod As String = ""

    With vobjPay
      ' Follows the same steps as SharedPLCalculateAverageWeeklyEarnings, using only vobjPay's
      ' FKEmployee and returning False when either pay-date snap fails.
      ASPPCalculateAverageWeeklyEarnings = False
      If Not ASPPCalculateAverageWeeklyEarnings Then
        datFinalEndDate = rdtmPayDate
        lngPKEmployee = .FKEmployee
        objPays = New clsPays
        objPayFrequency = New clsLUPayFrequencys

        'Added Gold version of entity class to enable the valuelist functionality
        If gobjDRADANIX.QGoldSelectPayForEmployee(lngPKEmployee, objPays) Then

          If FindPreviousPayDate(datFinalEndDate, lngPKEmployee, vblnSSP) Then
            'Add approx next 2 pay dates
            datFinalStartDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, -56, datFinalEndDate)
            If FindPreviousPayDate(datFinalStartDate, lngPKEmployee, vblnSSP) Then
              ASPPCalculateAverageWeeklyEarnings = True
              enumPayFrequency = -1
              lngPayLoop = DateDiff(Microsoft.VisualBasic.DateInterval.Day, datFinalStartDate, datFinalEndDate)
              lngPayLoop = Int(lngPayLoop / 7)
              lngPaydayPayLoop = CalculateMonthlyDivisor(datFinalStartDate, datFinalEndDate)

              For Each objPay In objPays.CollectionObj
                With objPay
                  ' The start pay is excluded, the end pay is included, and status-4 pays are
                  ' skipped.
                  If (.PayDate > datFinalStartDate) And (.PayDate <= datFinalEndDate) And (.PayStatus <> 4) Then
                    dblGrosspay = 0
                    objPayNIs = New clsPayNIs
                    If gobjDRADANIX.QGoldSelectEntityByFK("PayNI", "Pay", objPay.PKPay, objPayNIs, "") Then
                      For Each objPayNI In objPayNIs.CollectionObj
                        dblGrosspay = dblGrosspay + objPayNI.NIGrs
                      Next objPayNI
                    End If

                    dblTotalGrosspay = dblTotalGrosspay + dblGrosspay
                    If enumPayFrequency = -1 Then
                      enumPayFrequency = (.FKLUPayFrequency)
                    End If
                    If enumPayFrequency <> .FKLUPayFrequency Then
                      blnVariablePayFrequency = True
                    End If
                  End If
                End With
              Next objPay
              ' The last-year addition uses the fixed 56-day window ending at the end pay.
              datFinalStartDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, -56, datFinalEndDate)

              Call CalcLastYearPayAvgWeeklyEarning(lngPKEmployee, datFinalStartDate, datFinalEndDate, dblTotalGrosspay, blnVariablePayFrequency, enumPayFrequency, dblMonths)

              If Not blnVariablePayFrequency Then
                'Replace Num with 1 here as enumPayFrequency might have to be set to Monthly if irregularly paid.
                'Added Gold version of entity class to enable the valuelist functionality
                enumPayFrequency = gobjDRADANIX.QGoldSelectEntity("LUPayFrequency", enumPayFrequency, objPayFrequency)
                strPayFrequency = objPayFrequency.Item(1).PayFrequency

                Select Case strPayFrequency
                  Case "Weekly", "2-weekly", "4-weekly"
                    If Not vblnSSP Then
                      rdblAverageWeeklyEarnings = FormatString(CStr((dblTotalGrosspay / lngPayLoop) - 0.000005), "0.00000")
                    Else
                      rdblAverageWeeklyEarnings = FormatString(CStr((dblTotalGrosspay / lngPayLoop) - 0.00005), "0.0000")
                    End If
                  Case "Monthly", "Quarterly", "Annual", "Half-Yearly"
                    If Not vblnSSP Then
                      ' Monthly-type earnings are per-month gross × 12 / 52, left at five decimals
                      ' for the non-SSP case.
                      rdblAverageWeeklyEarnings = FormatString(CStr(((dblTotalGrosspay / lngPaydayPayLoop) * 12 / 52) - 0.000005), "0.00000")
                    Else
                      rdblAverageWeeklyEarnings = FormatString(CStr(((dblTotalGrosspay / lngPaydayPayLoop) * 12 / 52) - 0.00005), "0.0000")
                    End If
                End Select
              Else
                ASPPCalculateAverageWeeklyEarnings = False
              End If
            End If
          End If

        Else
          ' With no current pays, the last-year payments are averaged per payment through
          ' CalculateAvgEarningsOverPeriod.
          datFinalStartDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, -56, datFinalEndDate)

          ASPPCalculateAverageWeeklyEarnings = CalcLastYearPayAvgWeeklyEarning(lngPKEmployee, datFinalStartDate, datFinalEndDate, dblTotalGrosspay, blnVariablePayFrequency, enumPayFrequency, dblMonths)
          If Not blnVariablePayFrequency And dblMonths > 0 Then
            Call CalculateAvgEarningsOverPeriod(enumPayFrequency, rdblAverageWeeklyEarnings, dblMonths, dblTotalGrosspay)

          End If
        End If
      End If
    End With

PROC_EXIT:
    Exit Function

PROC_ERR:
    If UCase(Err.Source) = "CYLENO" Then
      Err.Source = mstr_MODULE_NAME & ".ASPPCalculateAverageWeeklyEarnings"
    End If
    Err.Raise(Err.Number, Err.Source, Err.Description)
    GoTo PROC_EXIT

  End Function

  '-----------------------------------------------------------------------------------------------------------
  Public Sub TidyPIW(ByVal rcolPaySicks As clsPaySicks)
    '-----------------------------------------------------------------------------------------------------------
    Dim varLoaded As Object
    Dim objPaySick As Object
    Dim lngIterator As Integer
    Dim objPaySicks As clsPaySicks

    On Error GoTo PROC_ERR

    objPaySicks = New clsPaySicks
    ' Loads the current employee's stored sick records into a fresh collection.
    varLoaded = gobjDRADANIX.QGoldSelectPaySickForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, objPaySicks)

    ' The For bounds are fixed when the loop starts, so only the originally loaded records are
    ' visited, not the copies appended during the loop.
    For lngIterator = 1 To objPaySicks.Count
      objPaySick = objPaySicks.Item(lngIterator)
      ' Relies on Add placing the new blank record at index Count, which the lines below then fill
      ' with a type-converted copy of each field.
      objPaySicks.Add("")
      With objPaySicks
        .Item(.Count).EndPIW = CDate(objPaySick.EndPIW)
        .Item(.Count).FKPay = CInt(objPaySick.FKPay)
        .Item(.Count).PKPaySick = CInt(objPaySick.PKPaySick)
        .Item(.Count).QualifyingDays = CInt(objPaySick.QualifyingDays)
        .Item(.Count).SickEndDate = CDate(objPaySick.SickEndDate)
        .Item(.Count).SickHours = CInt(objPaySick.SickHours)
        .Item(.Count).SickStartDate = CDate(objPaySick.SickStartDate)
        .Item(.Count).SSPDue = CDbl(objPaySick.SSPDue)
        .Item(.Count).SSPNotDue = CBool(objPaySick.SSPNotDue)
        .Item(.Count).SSPNotDueReason = CStr(objPaySick.SSPNotDueReason)
        .Item(.Count).StartPIW = CDate(objPaySick.StartPIW)
        .Item(.Count).AverageWeeklyEarnings = CDbl(objPaySick.AverageWeeklyEarnings)
        .Item(.Count).TotalNumberOfWeeks = CDbl(objPaySick.TotalNumberOfWeeks)

      End With
    Next lngIterator

PROC_EXIT:
    Exit Sub

PROC_ERR:
    If UCase(Err.Source) = "CYLENO" Then
      Err.Source = mstr_MODULE_NAME & ".TidyPIW"
    End If
    Err.Raise(Err.Number, Err.Source, Err.Description)
    GoTo PROC_EXIT

  End Sub

  '-----------------------------------------------------------------------------------------------------------
  Public Function CalculatePIW(ByRef rdtmStartPIW As Date, ByRef rdtmEndPIW As Date, ByVal vobjPaySick As clsPaySick, ByVal vcolPaySicks As clsPaySicks, ByRef rblnLastYearPay As Boolean, ByRef rdblNumberOfSickWeeks As Double, ByRef rlngWaitingDays As Integer) As Boolean
    '-----------------------------------------------------------------------------------------------------------
    Dim datStartPIW As Date
    Dim datEndPIW As Date
    Dim datWorkingStartPIW As Date
    Dim datWorkingStartPIW1 As Date
    Dim datWorkingEndPIW1 As Date
    Dim lngIterator As Integer
    Dim objPaySick As clsPaySick
    'Indicates if we are going to look for PIW in last years pay
    Dim datEarliestPIW As Date
    Dim lngWaitingDays1 As Integer
    Dim blnFindPreviousPeriod As Boolean
    Dim dblTotalNumberOfWeeks As Double
    Dim dblAverageWeeklyEarnings As Double
    Dim varLoop As Object
    Dim varStop As Object

    On Error GoTo PROC_ERR

    CalculatePIW = False
    objPaySick = vobjPaySick
    ' Working start of the week that contains the sickness start, walked back day by day to the
    ' Sunday.
    datWorkingStartPIW = rdtmStartPIW

    'Go back to the previous sunday
    Do Until Weekday(datWorkingStartPIW) = vbSunday
      datWorkingStartPIW = DateAdd(Microsoft.VisualBasic.DateInterval.Day, -1, datWorkingStartPIW)
    Loop

    datStartPIW = rdtmStartPIW
    datEndPIW = rdtmEndPIW
    ' The values handed back default to the caller's own start and end; they change only when a
    ' linked record or a last-year PIW is found.
    datWorkingStartPIW1 = datStartPIW
    datWorkingEndPIW1 = datEndPIW

    ' QualifyingDays is read as a bit set: bit i means the day i days after that Sunday, so bit 0
    ' is Sunday and bit 6 is Saturday.
    varLoop = objPaySick.QualifyingDays

    blnFindPreviousPeriod = True

    ' Bits are checked from the highest down, and the first set bit whose day falls on or before
    ' the start decides. For 42 (bits 1, 3 and 5) and a start four days after Sunday, bit 5 is too
    ' late and bit 3 is used.
    For lngIterator = 6 To 0 Step -1
      If varLoop >= 2 ^ lngIterator Then
        varLoop = varLoop - (2 ^ lngIterator)
        ' Only a qualifying day on or before the sickness start counts; if none does,
        ' blnFindPreviousPeriod stays True and the previous week is searched below.
        If DateAdd(Microsoft.VisualBasic.DateInterval.Day, lngIterator, datWorkingStartPIW) <= datStartPIW Then
          blnFindPreviousPeriod = False
          ' FindSickWeeks may widen datStartPIW and datEndPIW through ByRef. That widened start
          ' only feeds the last-year lookup below, not the dates handed back.
          If FindSickWeeks(datStartPIW, datEndPIW, DateAdd(Microsoft.VisualBasic.DateInterval.Day, lngIterator, datWorkingStartPIW), vcolPaySicks) Then
          End If
          'Dont for SSP but still want to check for dates within this week
          For varStop = 1 To vcolPaySicks.Count - 1
            ' Scans the caller's records except the last. The first whose StartPIW is 1 to 56 days
            ' before this sickness start links it, taking over its StartPIW and carrying its
            ' waiting days.
            objPaySick = vcolPaySicks.Item(varStop)

            'This line REALLY is unconventional, see paysick entity for more details
            If DateDiff(Microsoft.VisualBasic.DateInterval.Day, objPaySick.StartPIW, vobjPaySick.SickStartDate) < 57 And DateDiff(Microsoft.VisualBasic.DateInterval.Day, objPaySick.StartPIW, vobjPaySick.SickStartDate) > 0 Then
              vobjPaySick.StartPIW = objPaySick.StartPIW
              datWorkingStartPIW1 = objPaySick.StartPIW
              datWorkingEndPIW1 = vobjPaySick.SickEndDate

              If vobjPaySick.SSPNotDue = True Then
                If vobjPaySick.SSPNotDueReason = "" Then
                  vobjPaySick.SSPNotDueReason = "Employee Sick before " & CStr(vobjPaySick.SickStartDate)
                End If
              End If
              dblAverageWeeklyEarnings = objPaySick.AverageWeeklyEarnings
              dblTotalNumberOfWeeks = objPaySick.TotalNumberOfWeeks

              ' Waiting days come from the last record in vcolPaySicks that ended before this
              ' sickness start.
              Call ReturnPreviousPeriodWaitingDays(vcolPaySicks, vobjPaySick.SickStartDate, rlngWaitingDays)

              CalculatePIW = True
              Exit For
            End If
          Next varStop
          ' Stops after the first qualifying day is handled, whether or not a link was found.
          Exit For
        End If
      End If
    Next lngIterator

    If blnFindPreviousPeriod Then
      ' The search uses the Saturday before the working week, so sickness ending in the previous
      ' week can still be picked up.
      If FindSickWeeks(datStartPIW, datEndPIW, DateAdd(Microsoft.VisualBasic.DateInterval.Day, -1, datWorkingStartPIW), vcolPaySicks) Then
      End If
    End If

    objPaySick = Nothing

    ' A last-year PIW within range overrides any link found above: the start becomes the earliest
    ' last-year date and the end goes back to the caller's original end.
    If FindLastYearPayPIW(gobjGlobalData.CurrentEmployee.PKEmployee, datStartPIW, datEarliestPIW, dblTotalNumberOfWeeks, lngWaitingDays1, dblAverageWeeklyEarnings) Then
      ' dtpStartDate1 just represents a date in which the employee returns to work or until the earliest date taken from last year pay
      datWorkingStartPIW1 = datEarliestPIW
      datWorkingEndPIW1 = rdtmEndPIW
      rblnLastYearPay = True

    End If

    ' The result is True only when a link inside vcolPaySicks was found; a last-year match changes
    ' the dates and rblnLastYearPay but not the result.
    rdtmStartPIW = datWorkingStartPIW1
    rdtmEndPIW = datWorkingEndPIW1

PROC_EXIT:
    Exit Function

PROC_ERR:
    If UCase(Err.Source) = "CYLENO" Then
      Err.Source = mstr_MODULE_NAME & ".CalculatePIW"
    End If
    Err.Raise(Err.Number, Err.Source, Err.Description)
    GoTo PROC_EXIT
  End Function

  '-----------------------------------------------------------------------------------------------------------
  Public Function ReturnPreviousPeriodWaitingDays(ByVal vcolPaySicks As clsPaySicks, ByRef rdtmStartSickness As Date, ByRef rlngWaitingDays As Long) As Boolean
    '-----------------------------------------------------------------------------------------------------------
    Dim objPaySick As clsPaySick
    '--------------------------------------------------------------------------------------------------------------'

    On Error GoTo PROC_ERR

    ' Every record that ended before the new sickness start overwrites rlngWaitingDays, so the
    ' last such record in collection order wins.
    For Each objPaySick In vcolPaySicks.CollectionObj
      With objPaySick
        ' Compares by Julian day numbers; the Boolean result itself is left at its default, so
        ' callers read only rlngWaitingDays.
        If CDate2Julian(.SickEndDate) < CDate2Julian(rdtmStartSickness) Then
          rlngWaitingDays = objPaySick.TotalWaitingDays
        End If
      End With
    Next

PROC_EXIT:
    Exit Function

PROC_ERR:
    If UCase(Err.Source) = "CYLENO" Then
      Err.Source = mstr_MODULE_NAME & ".ReturnPreviousPeriodWaitingDays"
    End If
    Err.Raise(Err.Number, Err.Source, Err.Description)
    GoTo PROC_EXIT
  End Function

  '-----------------------------------------------------------------------------------------------------------
  Public Function FindSickWeeks(ByRef rdtmStartSickness As Date, ByRef rdtmEndSickness As Date, ByVal vdtmSearchDate As Date, ByVal vcolPaySicks As clsPaySicks) As Boolean
    '-----------------------------------------------------------------------------------------------------------
    Dim lngIterator As Integer
    Dim lngLoop As Integer
    Dim objPaySick As clsPaySick
    Dim objPaySickOld As clsPaySick
    Dim objPaySicks As clsPaySicks
    Dim datSearchDate As Date
    Dim datStartThisWeek As Date
    Dim datEndThisWeek As Date


    On Error GoTo PROC_ERR

    objPaySicks = New clsPaySicks
    ' Loads the employee's saved records, then appends copies of the caller's records, all but the
    ' last, so both sets are searched together.
    FindSickWeeks = gobjDRADANIX.QGoldSelectPaySickForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, objPaySicks)

    ' Relies on Add putting the new blank record at index Count before its fields are copied in.
    For lngIterator = 1 To vcolPaySicks.Count - 1
      objPaySickOld = vcolPaySicks.Item(lngIterator)
      objPaySicks.Add("")
      With objPaySicks
        'Creates a copy of the user paysick object
        .Item(.Count).EndPIW = objPaySickOld.EndPIW
        .Item(.Count).FKPay = objPaySickOld.FKPay
        .Item(.Count).PKPaySick = objPaySickOld.PKPaySick
        .Item(.Count).QualifyingDays = objPaySickOld.QualifyingDays
        .Item(.Count).SickEndDate = objPaySickOld.SickEndDate
        .Item(.Count).SickHours = objPaySickOld.SickHours
        .Item(.Count).SickStartDate = objPaySickOld.SickStartDate
        .Item(.Count).SSPDue = objPaySickOld.SSPDue
        .Item(.Count).SSPNotDue = objPaySickOld.SSPNotDue
        .Item(.Count).SSPNotDueReason = objPaySickOld.SSPNotDueReason
        .Item(.Count).StartPIW = objPaySickOld.StartPIW
        .Item(.Count).WaitingDays = objPaySickOld.WaitingDays
        .Item(.Count).TotalWaitingDays = objPaySickOld.TotalWaitingDays
      End With
    Next lngIterator


    ' Clears the load result so the function returns True only when some record actually contains
    ' the search date.
    FindSickWeeks = False


    For Each objPaySick In objPaySicks.CollectionObj
      With objPaySick
        datSearchDate = vdtmSearchDate
        ' based on the date entered, checks if the date falls within a period considered as PIW or if used as LINKED PIW


        'finds the start of the current week
        datStartThisWeek = .SickStartDate
        ' Finds the Sunday starting the week of this record's sickness start; Saturday is six days
        ' later.
        Do Until Weekday(datStartThisWeek) = vbSunday
          datStartThisWeek = DateAdd(Microsoft.VisualBasic.DateInterval.Day, -1, datStartThisWeek)
        Loop
        ' end of this weeks is 6 days after
        datEndThisWeek = DateAdd(Microsoft.VisualBasic.DateInterval.Day, 6, datStartThisWeek)

        lngLoop = objPaySick.QualifyingDays

        ' When the search date falls in that week, it is moved to Sunday plus the largest offset
        ' not after it, which is the search date's own weekday.
        For lngIterator = 6 To 0 Step -1
          'Look for date from least to most significant
          If datSearchDate >= datStartThisWeek And datSearchDate <= datEndThisWeek Then
            'If it is after the week starts
            If datSearchDate >= DateAdd(Microsoft.VisualBasic.DateInterval.Day, lngIterator, datStartThisWeek) Then
              'If it is after start of week + days qualifying
              datSearchDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, lngIterator, datStartThisWeek)
              Exit For
            End If
          End If
        Next lngIterator

        ' A record contains the search date when it falls between its sick start and sick end
        ' inclusive; only then are the caller's start and end widened.
        If datSearchDate <= objPaySick.SickEndDate And datSearchDate >= objPaySick.SickStartDate Then

          ' Widens to the record's sick dates first, then to its PIW dates where they reach
          ' further.
          If objPaySick.SickStartDate < rdtmStartSickness Then
            rdtmStartSickness = objPaySick.SickStartDate
          End If

          If objPaySick.SickEndDate > rdtmEndSickness Then
            rdtmEndSickness = objPaySick.SickEndDate
          End If

          ' A StartPIW or EndPIW equal to the sentinel date counts as unset. In that case the
          ' caller's bound is replaced outright by the record's sick date, even if a wider bound
          ' was already held.
          If objPaySick.StartPIW = #1/1/1800# Then
            rdtmStartSickness = objPaySick.SickStartDate
          ElseIf objPaySick.StartPIW < rdtmStartSickness Then
            rdtmStartSickness = objPaySick.StartPIW
          End If

          If objPaySick.EndPIW = #1/1/1800# Then
            rdtmEndSickness = objPaySick.SickEndDate
          ElseIf objPaySick.EndPIW > rdtmEndSickness Then
            rdtmEndSickness = objPaySick.EndPIW
          End If

          FindSickWeeks = True

        End If
      End With
    Next objPaySick

    ' Empties the local combined collection once the search is done.
    objPaySicks.Clear()

PROC_EXIT:
    Exit Function

PROC_ERR:
    If UCase(Err.Source) = "CYLENO" Then
      Err.Source = mstr_MODULE_NAME & ".FindSickWeeks"
    End If
    Err.Raise(Err.Number, Err.Source, Err.Description)
    GoTo PROC_EXIT

  End Function

  '-----------------------------------------------------------------------------------------------------------
  Public Function FindLinkedPIW(ByVal vobjPaySick As clsPaySick, ByVal vcolPaySicks As clsPaySicks, Optional ByRef rblnLinkedSSPNotDue As Boolean = False, Optional ByRef rdtmLinkedDate As Date = #1/1/1800#, Optional ByRef rdblNumberOfSickWeeks As Double = 0, Optional ByRef rstrReason As String = "", Optional ByRef rlngWaitingDays As Integer = 0, Optional ByVal vblnFirstRecord As Boolean = False, Optional ByRef rdblAverageWeeklyEarnings As Double = 0, Optional ByRef rblnLastYearPay As Boolean = False) As Boolean
    '-----------------------------------------------------------------------------------------------------------
    Dim objPaySicks As clsPaySicks
    Dim blnLoaded As Boolean
    Dim lngAbsenceDays As Integer
    Dim dblLinkedSickWeeks As Double
    Dim dtmStoredEndPIW As Date
    ' dbl added as we need this variable to be passed back
    Dim dblLastYearLinkedSSPCalcAverage As Double
    Dim objPaySick As clsPaySick
    Dim objEmployees As clsEmployees
    Dim objEmployee As clsEmployee

    On Error GoTo PROC_ERR

    objPaySicks = New clsPaySicks
    blnLoaded = gobjDRADANIX.QGoldSelectPaySickForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, objPaySicks)
    ' The load result is discarded; whether stored records exist is judged by Count, and blnLoaded
    ' now tracks whether a link was found.
    blnLoaded = False
    rblnLinkedSSPNotDue = False
    dblLinkedSickWeeks = 0

    FindLinkedPIW = False
    ' Absence length counts both ends, so a sickness starting and ending on the same day gives 1.
    lngAbsenceDays = vobjPaySick.SickEndDate.ToOADate - vobjPaySick.SickStartDate.ToOADate + 1

    ' Stored records are checked only when some exist and the caller is not handling the first
    ' record; otherwise only last-year data and the employee's brought-forward date are checked.
    If objPaySicks.Count > 0 And vblnFirstRecord = False Then
      For Each objPaySick In objPaySicks.CollectionObj
        With objPaySick
          dtmStoredEndPIW = .EndPIW
          ' A stored record is a candidate when its PIW ended before the new sickness start and
          ' the new StartPIW is at most 57 days after that end. A later matching record overwrites
          ' the outputs of an earlier one.
          If (.EndPIW < vobjPaySick.SickStartDate) And (Date.FromOADate(vobjPaySick.StartPIW.ToOADate - .EndPIW.ToOADate) <= Date.FromOADate(57)) Then
            'changed to start date as issue with linked ssp not being detected when employees had same start and end dates 07/09/06
            If Date.FromOADate(.EndPIW.ToOADate - .StartPIW.ToOADate) >= Date.FromOADate(3) Then
              ' The link date is set and the stored record's EndPIW is stretched to the new sick
              ' end only for absences over 3 days or when the stored PIW ended the day before. The
              ' change is to the in-memory record only.
              If (lngAbsenceDays > 3) Or (.EndPIW = vobjPaySick.SickStartDate.AddDays(-1)) Then
                rdtmLinkedDate = .StartPIW
                .EndPIW = vobjPaySick.SickEndDate
              End If

              ' The linked record's average weekly earnings are kept for return, so a caller can
              ' reuse them instead of recalculating.
              dblLastYearLinkedSSPCalcAverage = .AverageWeeklyEarnings
              'this block says if ssp not due or employee only sick for x days then sets waiting days...

              If (.SSPNotDue = True) And (Left(.SSPNotDueReason, 26) <> "Employee is only sick for ") Then
                ' A not-due flag is carried forward unless its reason starts with the "only sick
                ' for" prefix; in that case the stored total waiting days replace the running
                ' count and the flag and reason are cleared.
                rblnLinkedSSPNotDue = True
                rstrReason = .SSPNotDueReason
                rlngWaitingDays = rlngWaitingDays + .WaitingDays
              Else
                rlngWaitingDays = .TotalWaitingDays
                rblnLinkedSSPNotDue = False
                rstrReason = ""
              End If
              'don't want to lose ssp weeks that aren't due in the period if PIW is used.  SP 13/06/06
              'can't get a linked later unless the people were sick more than 3 weeks ago
              dblLinkedSickWeeks = .TotalNumberOfWeeks

              blnLoaded = True
            ' A stored PIW under 3 days long still links when it ended the day before the new
            ' sickness, and its waiting days are added either way.
            ElseIf .EndPIW = Date.FromOADate(vobjPaySick.SickStartDate.ToOADate - 1) Then
              'the end of pay is the same as before the start of sickness.. Employee hasnt been sick for 3 days but has been
              'back at work if only a day in between.  only want to count the days between the end of PIW and the start of new PIW
              'will not however deduct the waiting days here if PIWs are next to each other
              rdtmLinkedDate = .StartPIW
              dblLastYearLinkedSSPCalcAverage = .AverageWeeklyEarnings
              If (.SSPNotDue = True) And (Left(.SSPNotDueReason, 26) <> "Employee is only sick for ") Then
                rblnLinkedSSPNotDue = True
                rstrReason = .SSPNotDueReason
                rlngWaitingDays = rlngWaitingDays + .WaitingDays
              Else
                rlngWaitingDays = rlngWaitingDays + .WaitingDays
                rblnLinkedSSPNotDue = False
              End If
              'can't get a linked later unless the people were sick more than 3 weeks ago
              dblLinkedSickWeeks = .TotalNumberOfWeeks
              blnLoaded = True
            Else
              'last year check for periods of sickness at the end of the financial year
              objEmployees = New clsEmployees
              gobjDRADANIX.QGoldSelectEntity("Employee", gobjGlobalData.CurrentEmployee.PKEmployee, objEmployees)
              objEmployee = objEmployees.Item(1)

              ' Otherwise the link can come from the employee's brought-forward data: a record
              ' starting within 57 days after LastPIWDate links to LastPayStatus read as an OLE
              ' date, with NoWeeksSSP weeks and 3 waiting days.
              If Date.FromOADate(.StartPIW.ToOADate - objEmployee.LastPIWDate.ToOADate) <= Date.FromOADate(57) Then
                blnLoaded = True
                rdtmLinkedDate = Date.FromOADate(objEmployee.LastPayStatus)
                dblLinkedSickWeeks = objEmployee.NoWeeksSSP
                rlngWaitingDays = 3
              End If
            End If

            'rightio, Code created 21/10/05 finds last years last SSP period 16 weeks plus and sets new PIW from this date (if applicable)
            'if it exists then call the view last year pays screen which will automatically calculate SSP.  Before this can take place
            'the form must check that no payments have been made since renewal date plus 3.  At this point the employee becomes
            'eligible for ssp from phase 1.  In other words, at the end of last year all previous months get wiped when no SSP has
            'been paid for 16 weeks and three days.  From opening day of current year you are eligible again, as if you have a 0 PIW
            If (CDate2Julian(vobjPaySick.SickStartDate) >= CDate2Julian(#10/1/2006#) And CDate2Julian(dtmStoredEndPIW) < CDate2Julian(#10/1/2006#)) Then
              ' This runs only for a sickness starting on or after the fixed cut-over date whose
              ' linked record originally ended before it. dtmStoredEndPIW was captured before the
              ' extension above. A retirement reason then clears the carried weeks, waiting days
              ' and not-due flag.
              If InStr(.SSPNotDueReason, "Cannot take Sick Leave after retirement") > 0 Then
                ' end date = retirement date for this person
                .TotalNumberOfWeeks = 0
                .SSPNotDueReason = ""
                .SSPNotDue = False
                rlngWaitingDays = 0
                dblLinkedSickWeeks = 0
                rblnLinkedSSPNotDue = False
              End If
            End If

            'if so, it restarts SSP afterwards
          End If
        End With
      Next ' objPaySick

      ' The last-year lookup runs only while rdtmLinkedDate still holds the sentinel date, so a
      ' caller must pass that sentinel for this fallback to happen.
      If rdtmLinkedDate = CDate("01/01/1800") Then
        blnLoaded = FindLastYearPayPIW(gobjGlobalData.CurrentEmployee.PKEmployee, vobjPaySick.SickStartDate, rdtmLinkedDate, dblLinkedSickWeeks, rlngWaitingDays, dblLastYearLinkedSSPCalcAverage)
      End If

      'Tidying Up waiting days if ssp is being restarted.  Restart waiting days.
      If dblLinkedSickWeeks > 0 Then
        ' Whenever linked weeks are carried, waiting days are forced to 3, overriding anything
        ' gathered above.
        rlngWaitingDays = 3
      End If
    Else
      ' With no stored records, or on the first record, a last-year PIW is tried first and the
      ' employee's brought-forward PIW second.
      blnLoaded = FindLastYearPayPIW(gobjGlobalData.CurrentEmployee.PKEmployee, vobjPaySick.SickStartDate, rdtmLinkedDate, dblLinkedSickWeeks, rlngWaitingDays, dblLastYearLinkedSSPCalcAverage)

      'This is the first PIW record so there is no linked PIW
      If blnLoaded Then

        rblnLastYearPay = blnLoaded
      Else

        objEmployees = New clsEmployees
        gobjDRADANIX.QGoldSelectEntity("Employee", gobjGlobalData.CurrentEmployee.PKEmployee, objEmployees)
        objEmployee = objEmployees.Item(1)
        'find last pays paid date (renewal date probably + 3)

        With objEmployee
          ' The brought-forward link needs a defined LastPIWDate and a sickness start at most 57
          ' days after it.
          If .LastPIWDate <> DateNotDefined() And Date.FromOADate(vobjPaySick.SickStartDate.ToOADate - .LastPIWDate.ToOADate) <= Date.FromOADate(57) Then
            blnLoaded = True
            rdtmLinkedDate = Date.FromOADate(.LastPayStatus)
            dblLinkedSickWeeks = .NoWeeksSSP
            rlngWaitingDays = 3
            blnLoaded = True
          End If
        End With
        rblnLastYearPay = blnLoaded
      End If
    End If

    ' Linked weeks are added to the caller's running count rather than replacing it.
    rdblNumberOfSickWeeks = rdblNumberOfSickWeeks + dblLinkedSickWeeks
    ' Returns 0 when no linked record supplied earnings, since the local starts at zero.
    rdblAverageWeeklyEarnings = dblLastYearLinkedSSPCalcAverage

    FindLinkedPIW = blnLoaded

PROC_EXIT:
    Exit Function

PROC_ERR:
    If UCase(Err.Source) = "CYLENO" Then
      Err.Source = mstr_MODULE_NAME & ".FindLinkedPIW"
    End If
    Err.Raise(Err.Number, Err.Source, Err.Description)
    GoTo PROC_EXIT

  End Function

  '-----------------------------------------------------------------------------------------------------------
  Public Function GetAvWklyEarnFromLinkedPIW(ByVal vobjPaySick As clsPaySick, ByVal vcolPaySicks As clsPaySicks, Optional ByRef rblnLinkedSSPNotDue As Boolean = False, Optional ByRef rdtmLinkedDate As Date = #1/1/1800#, Optional ByRef rdblNumberOfSickWeeks As Double = 0, Optional ByRef rstrReason As String = "", Optional ByRef rlngWaitingDays As Integer = 0, Optional ByVal vblnFirstRecord As Boolean = False, Optional ByRef rdblAverageWeeklyEarnings As Double = 0) As Boolean
    '-----------------------------------------------------------------------------------------------------------
    Dim objPaySicks As clsPaySicks
    Dim blnLoaded As Boolean
    Dim dblLinkedSickWeeks As Double
    ' dbl added as we need this variable to be passed back
    Dim dblLastYearLinkedSSPCalcAverage As Double
    Dim objPaySick As clsPaySick
    Dim objEmployees As clsEmployees
    Dim objEmployee As clsEmployee
    Dim varLoop As Object

    On Error GoTo PROC_ERR

    objPaySicks = New clsPaySicks
    ' Loads saved records and appends copies of all the caller's records, including the last, so
    ' freshly recalculated values are searched too.
    blnLoaded = gobjDRADANIX.QGoldSelectPaySickForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, objPaySicks)

    ' Relies on Add putting the new blank record at index Count before its fields are copied.
    For varLoop = 1 To vcolPaySicks.Count
      objPaySick = vcolPaySicks.Item(varLoop)
      objPaySicks.Add("")
      With objPaySicks
        'Creates a copy of the user paysick object
        .Item(.Count).EndPIW = objPaySick.EndPIW
        .Item(.Count).FKPay = objPaySick.FKPay
        .Item(.Count).PKPaySick = objPaySick.PKPaySick
        .Item(.Count).QualifyingDays = objPaySick.QualifyingDays
        .Item(.Count).SickEndDate = objPaySick.SickEndDate
        .Item(.Count).SickHours = objPaySick.SickHours
        .Item(.Count).SickStartDate = objPaySick.SickStartDate
        .Item(.Count).SSPDue = objPaySick.SSPDue
        .Item(.Count).SSPNotDue = objPaySick.SSPNotDue
        .Item(.Count).SSPNotDueReason = objPaySick.SSPNotDueReason
        .Item(.Count).StartPIW = objPaySick.StartPIW

        .Item(.Count).AverageWeeklyEarnings = objPaySick.AverageWeeklyEarnings
        .Item(.Count).TotalNumberOfWeeks = objPaySick.TotalNumberOfWeeks

        .Item(.Count).WaitingDays = objPaySick.WaitingDays


      End With
    Next

    blnLoaded = False
    rblnLinkedSSPNotDue = False
    dblLinkedSickWeeks = 0

    ' Needs at least two records in the combined set before stored records are checked; a single
    ' record goes straight to the employee's brought-forward check.
    If objPaySicks.Count > 1 And vblnFirstRecord = False Then
      'That means that when i am checking the linked PIW I have to check if i am editing the last record or not
      ' If this is a new record or an edited record then checking the latest record for linked PIW
      For Each objPaySick In objPaySicks.CollectionObj
        'Since in this function i need re-calculated data rather than what was entered previously we will be stying with objPaySick
        With objPaySick
          ' Same 57-day candidate test as FindLinkedPIW. Here the stored EndPIW is never
          ' stretched, the "only sick for" reason is not treated specially, and there is no
          ' last-year-pay or cut-over handling.
          If (.EndPIW < vobjPaySick.SickStartDate) And (Date.FromOADate(vobjPaySick.StartPIW.ToOADate - .EndPIW.ToOADate) <= Date.FromOADate(57)) Then
            'changed to start date as issue with linked ssp not being detected when employees had same start and end dates 07/09/06
            If Date.FromOADate(.EndPIW.ToOADate - .StartPIW.ToOADate) >= Date.FromOADate(3) Then
              ' For a PIW of 3 days or more, the link date, earnings, weeks and not-due state come
              ' from the stored record, and its waiting days are added to the caller's.
              rdtmLinkedDate = .StartPIW
              'this data will change depending on what i have selected
              dblLastYearLinkedSSPCalcAverage = .AverageWeeklyEarnings
              If .SSPNotDue = True Then
                rblnLinkedSSPNotDue = True
                rstrReason = .SSPNotDueReason
                rlngWaitingDays = rlngWaitingDays + .WaitingDays
              Else
                rlngWaitingDays = rlngWaitingDays + .WaitingDays
                rblnLinkedSSPNotDue = False
              End If
              'can't get a linked later unless the people were sick more than 3 weeks ago
              dblLinkedSickWeeks = .TotalNumberOfWeeks
              blnLoaded = True
            Else
              'no previous linked pays exist, so we check the last year pay table
              'last year check for periods of sickness at the end of the financial year
              objEmployees = New clsEmployees
              gobjDRADANIX.QGoldSelectEntity("Employee", gobjGlobalData.CurrentEmployee.PKEmployee, objEmployees)
              objEmployee = objEmployees.Item(1)

              ' Records with a shorter PIW fall back to the employee's LastPIWDate, linking with 3
              ' waiting days when the record starts within 57 days of it.
              If Date.FromOADate(.StartPIW.ToOADate - objEmployee.LastPIWDate.ToOADate) <= Date.FromOADate(57) Then
                blnLoaded = True
                rdtmLinkedDate = Date.FromOADate(objEmployee.LastPayStatus)
                dblLinkedSickWeeks = objEmployee.NoWeeksSSP
                rlngWaitingDays = 3
              End If
            End If

          End If
        End With
      Next objPaySick
    Else
      ' calculating for first record do not have to check for all the records. Only need to check for the last year pay
      objEmployees = New clsEmployees
      gobjDRADANIX.QGoldSelectEntity("Employee", gobjGlobalData.CurrentEmployee.PKEmployee, objEmployees)
      objEmployee = objEmployees.Item(1)

      With objEmployee
        ' Unlike FindLinkedPIW, this does not first check that LastPIWDate is defined.
        If Date.FromOADate(vobjPaySick.SickStartDate.ToOADate - .LastPIWDate.ToOADate) <= Date.FromOADate(57) Then
          blnLoaded = True
          rdtmLinkedDate = Date.FromOADate(.LastPayStatus)
          dblLinkedSickWeeks = .NoWeeksSSP
          rlngWaitingDays = 3
        End If
      End With
    End If

    ' Weeks accumulate onto the caller's count; earnings come back as 0 when only the
    ' brought-forward link matched.
    rdblNumberOfSickWeeks = rdblNumberOfSickWeeks + dblLinkedSickWeeks
    rdblAverageWeeklyEarnings = dblLastYearLinkedSSPCalcAverage

    GetAvWklyEarnFromLinkedPIW = blnLoaded

PROC_EXIT:
    Exit Function

PROC_ERR:
    If UCase(Err.Source) = "CYLENO" Then
      Err.Source = mstr_MODULE_NAME & ".GetAvWklyEarnFromLinkedPIW"
    End If
    Err.Raise(Err.Number, Err.Source, Err.Description)

    GoTo PROC_EXIT
  End Function

  '-----------------------------------------------------------------------------------------------------------
  Public Function CalculateWaitingDays(ByVal vobjPaySick As clsPaySick, ByVal vcolPaySicks As clsPaySicks, ByVal vlngWaitingDaysInput As Integer, Optional ByVal blnLocalOnly As Boolean = False, Optional ByVal vblnFirstRecord As Boolean = False) As Integer
    '-----------------------------------------------------------------------------------------------------------
    Dim lngLoop As Integer
    Dim lngWaitingDays As Integer
    Dim lngExtraWaitingDays As Integer

    If Not blnLocalOnly Then
      ' Only lngWaitingDays is received back; the other arguments are literals, so values
      ' FindLinkedPIW writes to them are discarded. Passing the sentinel date lets its last-year
      ' fallback run.
      If FindLinkedPIW(vobjPaySick, vcolPaySicks, False, #1/1/1800#, 0, "", lngWaitingDays, vblnFirstRecord, 0, False) Then
        lngExtraWaitingDays = lngWaitingDays
      Else
        lngExtraWaitingDays = 0
      End If
      ' Three waiting days less those already served through a link and those passed in. Linked 1
      ' and input 1 leave 1; linked 3 and input 2 give −2, floored to 0 below.
      lngLoop = 3 - lngExtraWaitingDays - vlngWaitingDaysInput
    Else
      ' With blnLocalOnly the full 3 is returned, whatever was passed in.
      lngLoop = 3
    End If

    vlngWaitingDaysInput = vlngWaitingDaysInput + lngExtraWaitingDays

    ' The result is floored at zero and is never above 3, given non-negative inputs.
    If lngLoop < 0 Then
      lngLoop = 0
    End If

    CalculateWaitingDays = lngLoop

  End Function

  '-----------------------------------------------------------------------------------------------------------
  Public Function CountSickWeeks() As Integer
    '-----------------------------------------------------------------------------------------------------------

    Dim objPaySicks As clsPaySicks
    Dim objPaySick As clsPaySick
    Dim lngNumberOfWeeks As Integer

    On Error GoTo PROC_ERR

    objPaySicks = New clsPaySicks
    ' Returns 0 when the load fails or no records exist.
    If gobjDRADANIX.QGoldSelectPaySickForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, objPaySicks) Then
      For Each objPaySick In objPaySicks.CollectionObj
        With objPaySick
          If Not .SSPNotDue Then
            ' Adds the day difference between start and end, not counting both ends, for each
            ' record not flagged SSPNotDue. A record from day 1 to day 7 adds 6.
            lngNumberOfWeeks = lngNumberOfWeeks + DateDiff(Microsoft.VisualBasic.DateInterval.Day, .SickStartDate, .SickEndDate)
          End If
        End With
      Next objPaySick
    End If

    Return lngNumberOfWeeks

PROC_EXIT:
    Exit Function

PROC_ERR:
    If UCase(Err.Source) = "CYLENO" Then
      Err.Source = mstr_MODULE_NAME & ".CountSickWeeks"
    End If
    Err.Raise(Err.Number, Err.Source, Err.Description)
    GoTo PROC_EXIT
  End Function

  '-----------------------------------------------------------------------------------------------------------
  Public Function WithinSMP26Weeks(ByVal vlngPKEmployee As Integer, ByVal vdtmSickStartDate As Date) As Boolean
    '-----------------------------------------------------------------------------------------------------------

    Dim datFinalSMPDay As Date
    Dim datExpectedSMPDay As Date
    Dim datStartSMP As Date
    Dim datEndSMP As Date
    Dim objEmployeeSMPs As clsEmployeeSMPs
    Dim objEmployeeSMP As clsEmployeeSMP

    On Error GoTo PROC_ERR

    objEmployeeSMPs = New clsEmployeeSMPs
    ' The load result is overwritten later, so only the date tests below decide the answer.
    WithinSMP26Weeks = gobjDRADANIX.QGoldSelectEntityByFK("EmployeeSMP", "Employee", vlngPKEmployee, objEmployeeSMPs, "")


    For Each objEmployeeSMP In objEmployeeSMPs.CollectionObj
      'To take into consideration the noise which will undoubtedly come from the payroll system
      'Rules are as follows
      'If all we have is a Expected date then we want it to be on a Sunday so
      'we wlll go back to expected if it is not on a sunday back wards until it is
      'If we have an actual date then we have to go back to a sunday not nessecarily the one when the
      'actual date is
      With objEmployeeSMP
        ' Only SMP records with a defined expected date contribute a start or end.
        If .ExpectedDate <> DateNotDefined() Then
          datExpectedSMPDay = .ExpectedDate
          Do Until Weekday(datExpectedSMPDay) = vbSunday
            datExpectedSMPDay = DateAdd(Microsoft.VisualBasic.DateInterval.Day, -1, datExpectedSMPDay)
          Loop

          'Calculating the start date
          'This has been confusing, as NotifiedLeaveStart is interchangably used as active leave as well. 25/08/06
          If .PRIstart = DateNotDefined() Then

            ' With no PRIstart, the start is the notified leave start moved forward to the next
            ' Sunday. This applies when there is no actual date, or when the actual date is on or
            ' after the notified start.
            If (.ActualDate = DateNotDefined() And .NotifiedLeaveStart <> DateNotDefined()) Or _
                (.ActualDate >= .NotifiedLeaveStart) Then
              datStartSMP = .NotifiedLeaveStart
              Do Until Weekday(datStartSMP) = vbSunday
                datStartSMP = DateAdd(Microsoft.VisualBasic.DateInterval.Day, 1, datStartSMP)
              Loop
            End If
          End If
          ' this part should take exc if start date & leave date occur at same time
          If .ActualDate < .NotifiedLeaveStart And .ActualDate <> DateNotDefined() Then
            ' An actual date before the notified start overrides that, so the start becomes the
            ' day after the actual date.
            datStartSMP = DateAdd(Microsoft.VisualBasic.DateInterval.Day, 1, .ActualDate)
          End If
          ' An actual date with no notified start also starts the period the day after the actual
          ' date.
          If .ActualDate <> DateNotDefined() And .NotifiedLeaveStart = DateNotDefined() Then
            datStartSMP = DateAdd(Microsoft.VisualBasic.DateInterval.Day, 1, .ActualDate)
          End If
          ' datStartSMP is not reset for each record, so the latest start across all records is
          ' kept.
          If datStartSMP > datFinalSMPDay Then
            datFinalSMPDay = datStartSMP
          End If
          'This finds the maximum date per employee
          If .ExpectedDate > datEndSMP Then
            ' Keeps the latest expected date; it chooses which length limit applies below.
            datEndSMP = .ExpectedDate
          End If


        End If
      End With
    Next objEmployeeSMP
    WithinSMP26Weeks = False
    If datFinalSMPDay <> #1/1/1800# Then
      ' When the latest expected date is before the fixed cut-over date, the window is 162 days
      ' from the start; otherwise it is 273 days.
      If datEndSMP < #4/1/2007# Then
        ' The window includes its first day and excludes the day at the limit, so a sickness
        ' starting on day 162 is outside.
        If vdtmSickStartDate < DateAdd(Microsoft.VisualBasic.DateInterval.Day, 162, datFinalSMPDay) And vdtmSickStartDate >= datFinalSMPDay Then
          WithinSMP26Weeks = True
        End If
      Else
        If vdtmSickStartDate < DateAdd(Microsoft.VisualBasic.DateInterval.Day, 273, datFinalSMPDay) And vdtmSickStartDate >= datFinalSMPDay Then
          WithinSMP26Weeks = True
        End If
      End If
    End If

PROC_EXIT:
    Exit Function

PROC_ERR:
    If UCase(Err.Source) = "CYLENO" Then
      Err.Source = mstr_MODULE_NAME & ".WithinSMP26Weeks"
    End If
    Err.Raise(Err.Number, Err.Source, Err.Description)
    GoTo PROC_EXIT
  End Function

  '-----------------------------------------------------------------------------------------------------------
  Public Function LatestEWCDate(ByVal vlngPKEmployee As Integer, ByRef rdtmLatestDate As Date, Optional ByRef rlngPKEmployeeSMP As Integer = 0) As Boolean
    '-----------------------------------------------------------------------------------------------------------
    ' To find the latest EWC date for a particular employee
    Dim datFinalSMPDay As Date
    Dim objEmployeeSMPs As clsEmployeeSMPs
    Dim objEmployeeSMP As clsEmployeeSMP

    On Error GoTo PROC_ERR

    objEmployeeSMPs = New clsEmployeeSMPs
    ' The load result is the starting value of the function result, so a successful load alone
    ' leads to the 28-day step back below.
    LatestEWCDate = gobjDRADANIX.QGoldSelectEntityByFK("EmployeeSMP", "Employee", vlngPKEmployee, objEmployeeSMPs, "")


    For Each objEmployeeSMP In objEmployeeSMPs.CollectionObj
      With objEmployeeSMP
        If .ExpectedDate <> DateNotDefined() Then
          datFinalSMPDay = .ExpectedDate
          Do Until Weekday(datFinalSMPDay) = vbSunday
            datFinalSMPDay = DateAdd(Microsoft.VisualBasic.DateInterval.Day, -1, datFinalSMPDay)
          Loop

          ' Each defined expected date is moved back to its Sunday and kept only if it is later
          ' than the caller's incoming rdtmLatestDate, which acts as a floor.
          If datFinalSMPDay > rdtmLatestDate Then
            rlngPKEmployeeSMP = .PKEmployeeSMP
            rdtmLatestDate = datFinalSMPDay
            LatestEWCDate = True
          End If

        End If
      End With
    Next objEmployeeSMP

    ' Twenty-eight days are taken off the latest Sunday found, or off the caller's own date if
    ' only the load succeeded.
    If LatestEWCDate Then
      'To go 4 weeks back from the start date of birth
      rdtmLatestDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, -28, rdtmLatestDate)
    End If

PROC_EXIT:
    Exit Function

PROC_ERR:
    If UCase(Err.Source) = "CYLENO" Then
      Err.Source = mstr_MODULE_NAME & ".LatestEWCDate"
    End If
    Err.Raise(Err.Number, Err.Source, Err.Description)
    GoTo PROC_EXIT
  End Function

  '-----------------------------------------------------------------------------------------------------------
  Public Function UseBroughtForwardSSPDate(ByVal vlngPKEmployee As Integer) As Boolean
    '-----------------------------------------------------------------------------------------------------------
    Dim objEmployees As clsEmployees
    Dim objEmployee As clsEmployee
    Dim objPaySicks As clsPaySicks

    On Error GoTo PROC_ERR

    objPaySicks = New clsPaySicks
    ' True only when no sick records load for vlngPKEmployee and the current employee has a
    ' defined LastPIWDate.
    If Not gobjDRADANIX.QGoldSelectPaySickForEmployee(vlngPKEmployee, objPaySicks) Then
      objEmployees = New clsEmployees
      gobjDRADANIX.QGoldSelectEntity("Employee", gobjGlobalData.CurrentEmployee.PKEmployee, objEmployees)
      objEmployee = objEmployees.Item(1)
      If objEmployee.LastPIWDate <> DateNotDefined() Then
        UseBroughtForwardSSPDate = True
      End If
    End If

PROC_EXIT:
    Exit Function

PROC_ERR:
    If UCase(Err.Source) = "CYLENO" Then
      Err.Source = mstr_MODULE_NAME & ".UseBroughtForwardSSPDate"
    End If
    Err.Raise(Err.Number, Err.Source, Err.Description)
    GoTo PROC_EXIT
  End Function

  '-----------------------------------------------------------------------------------------------------------
  Public Function FindLastYearPayPIW(ByVal vlngPKEmployee As Integer, ByVal vdtmSickStartDate As Date, ByRef rdtmLinkedDate As Date, ByRef rdblNumberOfSickWeeks As Double, ByRef rlngWaitingDays As Integer, ByRef rdblAverageWeeklyEarnings As Double) As Boolean
    '-----------------------------------------------------------------------------------------------------------
    Dim objLastYearPays As clsLastYearPays
    Dim objLastYearPay As clsLastYearPay

    On Error GoTo PROC_ERR

    FindLastYearPayPIW = False

    objLastYearPays = New clsLastYearPays
    ' Reads last-year pays for the current employee in gobjGlobalData; each match overwrites the
    ' outputs, so the last matching pay in collection order wins.
    If gobjDRADANIX.QGoldSelectLastYearPaysLatestbyEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, objLastYearPays) Then

      For Each objLastYearPay In objLastYearPays.CollectionObj
        With objLastYearPay
          ' A last-year PIW end at most 57 days before the sickness start matches. A negative gap,
          ' an end after the start, also passes this test.
          If Date.FromOADate(vdtmSickStartDate.ToOADate - .EndPIWDate.ToOADate) <= Date.FromOADate(57) Then
            ' A PIW where SSP was due links fully: its start, weeks and earnings, with 3 waiting
            ' days.
            If Not .SSPNotDue Then
              rdtmLinkedDate = .StartPIWDate
              rdblNumberOfSickWeeks = .TotalNumberOfWeeks
              rlngWaitingDays = 3
              rdblAverageWeeklyEarnings = .AverageWeeklyEarnings

              FindLastYearPayPIW = True
            ElseIf objLastYearPay.EndPIWDate.ToOADate = vdtmSickStartDate.ToOADate - 1 Then
              If Left(.SSPNotDueReason, 26) = "Employee is only sick for " Then
                rdtmLinkedDate = .StartPIWDate
                rdblNumberOfSickWeeks = .TotalNumberOfWeeks
                rdblAverageWeeklyEarnings = .AverageWeeklyEarnings

                FindLastYearPayPIW = True
                ' The 27th character, the first after the prefix, gives the waiting days: "1", "2"
                ' or "3". Any other character leaves the caller's waiting days unchanged.
                If Mid(.SSPNotDueReason, 27, 1) = "1" Then
                  rlngWaitingDays = 1
                End If
                If Mid(.SSPNotDueReason, 27, 1) = "2" Then
                  rlngWaitingDays = 2
                End If
                If Mid(.SSPNotDueReason, 27, 1) = "3" Then
                  rlngWaitingDays = 3
                End If
              End If
            End If
          End If

        End With
      Next objLastYearPay
    End If

PROC_EXIT:
    Exit Function

PROC_ERR:
    If UCase(Err.Source) = "CYLENO" Then
      Err.Source = mstr_MODULE_NAME & ".FindLastYearPayPIW"
    End If
    Err.Raise(Err.Number, Err.Source, Err.Description)
    GoTo PROC_EXIT
  End Function

  '-----------------------------------------------------------------------------------------------------
  Public Function CalcLastYearPayAvgWeeklyEarning(ByVal vlngPKEmployee As Integer, ByVal vdtmPaydayStartRP As Date, ByVal vdtmPaydayEndRP As Date, _
                          ByRef rdblEarningsRP As Double, ByRef rblnEmployeePaidIrregulaly As Boolean, _
                          ByRef rlngPayFrequency As Integer, ByRef rdblDivisorNewEE As Double) As Boolean
    '-----------------------------------------------------------------------------------------------------
    Dim objLastYearPays As clsLastYearPays
    Dim objLastYearPay As clsLastYearPay

    On Error GoTo PROC_ERR

    CalcLastYearPayAvgWeeklyEarning = False
    ' The irregular flag is only ever raised here, so one raised by the caller from the current pays
    ' survives this call.
    objLastYearPays = New clsLastYearPays

    ' Totals are added onto the caller's ByRef values, so any current-year totals the caller has
    ' gathered are kept and extended.
    If gobjDRADANIX.QGoldSelectLastYearPaysLatestbyEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, objLastYearPays) Then

      For Each objLastYearPay In objLastYearPays.CollectionObj
        With objLastYearPay
          ' Same open-start, closed-end window as the current-pay loops, using GrossPay from the
          ' last-year record.
          If (.PayDate > vdtmPaydayStartRP) And (.PayDate <= vdtmPaydayEndRP) Then
            ' An unset frequency, −1 or 0, takes this pay's value; after that any differing
            ' frequency marks the employee as paid irregularly.
            If (rlngPayFrequency = -1) Or (rlngPayFrequency = 0) Then
              rlngPayFrequency = .FKLUPayFrequency
            End If
            If rlngPayFrequency <> .FKLUPayFrequency Then
              rblnEmployeePaidIrregulaly = True
            End If
            'Used to count the number of payments for divisor
            rdblDivisorNewEE = rdblDivisorNewEE + 1
            ' Each matching pay adds 1 to the divisor, so callers can average per payment.
            rdblEarningsRP = rdblEarningsRP + .GrossPay
            CalcLastYearPayAvgWeeklyEarning = True
          End If
        End With
      Next objLastYearPay
    End If

PROC_EXIT:
    Exit Function

PROC_ERR:
    If UCase(Err.Source) = "CYLENO" Then
      Err.Source = mstr_MODULE_NAME & ".CalcLastYearPayAvgWeeklyEarning"
    End If
    Err.Raise(Err.Number, Err.Source, Err.Description)
    GoTo PROC_EXIT
  End Function

  '-----------------------------------------------------------------------------------------------------------
  Public Function CalculateAvgEarningsOverPeriod(ByVal vlngPayFrequency As Integer, ByRef rdblAverageWeeklyEarnings As Double, ByVal vdblDivisorNewEE As Double, ByVal vdblEarningsRP As Double) As Boolean
    '--------------------------------------------------------------------------------------------------------------'
    Dim objPayFrequency As clsLUPayFrequencys
    ' vdblDivisorNewEE must be above zero. Some callers check dblMonths > 0 before calling and
    ' some do not.
    Dim strPayFrequency As String

    On Error GoTo PROC_ERR

    objPayFrequency = New clsLUPayFrequencys
    ' Looks up the frequency record so its name chooses the formula; a name matching neither case
    ' leaves rdblAverageWeeklyEarnings unchanged.
    vlngPayFrequency = gobjDRADANIX.QGoldSelectEntity("LUPayFrequency", vlngPayFrequency, objPayFrequency)
    strPayFrequency = objPayFrequency.Item(1).PayFrequency

    Select Case strPayFrequency
      Case "Weekly", "2-weekly", "4-weekly"
        ' Weekly-type earnings are divided by the payment count, or by the scaled count some
        ' callers pass. For example, 1000.00 over 4 gives 250, offset slightly before formatting
        ' to four places.
        rdblAverageWeeklyEarnings = FormatString(CStr((vdblEarningsRP / vdblDivisorNewEE) - 0.000005), "0.0000")
      Case "Monthly", "Quarterly", "Half-Yearly", "Annual"
        ' Monthly-type earnings are per-payment gross × 12 / 52: 1000.00 over 2 monthly payments
        ' gives 500 × 12 / 52 ≈ 115.3846.
        rdblAverageWeeklyEarnings = FormatString(CStr(((vdblEarningsRP / vdblDivisorNewEE) * 12 / 52) - 0.00005), "0.0000")
    End Select

PROC_EXIT:
    Exit Function

PROC_ERR:
    If UCase(Err.Source) = "CYLENO" Then
      Err.Source = mstr_MODULE_NAME & ".CalculateAvgEarningsOverPeriod"
    End If
    Err.Raise(Err.Number, Err.Source, Err.Description)
    GoTo PROC_EXIT
  End Function

  '-----------------------------------------------------------------------------------------------------------
  Public Function SetPIWForPaySick(ByVal vobjPaySick As clsPaySick) As Boolean
    '-----------------------------------------------------------------------------------------------------------
    Dim objPaySick As clsPaySick
    Dim objPaySicks As clsPaySicks

    On Error GoTo PROC_ERR

    objPaySicks = New clsPaySicks
    ' PIW defaults to the sickness's own dates before any stored record is consulted.
    vobjPaySick.StartPIW = vobjPaySick.SickStartDate
    vobjPaySick.EndPIW = vobjPaySick.SickEndDate
    If gobjDRADANIX.QGoldSelectPaySickForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, objPaySicks) Then
      For Each objPaySick In objPaySicks.CollectionObj
        With objPaySick
          ' A stored PIW that ended before this sickness and at most 57 days earlier links it,
          ' taking the stored StartPIW; a later matching record in collection order replaces an
          ' earlier one.
          If (.EndPIW < vobjPaySick.SickStartDate) And (Date.FromOADate(vobjPaySick.SickStartDate.ToOADate - .EndPIW.ToOADate) <= Date.FromOADate(57)) Then
            vobjPaySick.StartPIW = .StartPIW
            vobjPaySick.EndPIW = vobjPaySick.SickEndDate
          End If
        End With
      Next objPaySick
    End If

    ' Returns True whether or not records loaded or a link was found.
    Return True

PROC_EXIT:
    Exit Function

PROC_ERR:
    If UCase(Err.Source) = "CYLENO" Then
      Err.Source = mstr_MODULE_NAME & ".SetPIWForPaySick"
    End If
    Err.Raise(Err.Number, Err.Source, Err.Description)
    GoTo PROC_EXIT
  End Function

  '-----------------------------------------------------------------------------------------------------
  Public Function KITDaysTaken(ByVal vstrAbsenceType As String) As Long
    '-----------------------------------------------------------------------------------------------------
    'calculates the number of KIT days taken this year by and employee for an absence type

    Dim objPayASPPs As clsPayASPPs
    Dim objPaySAPs As clsPaySAPs
    Dim objPaySMPs As clsPaySMPs
    Dim dblKITDaysTakenThisPeriod As Double
    Dim dblKITDaysBF As Double
    Dim dblKITDaysTakenThisYear As Double = 0
    Dim lngIterator As Long

    On Error GoTo PROC_ERR

    ' Only "ASPP", "SAP" and "SMP" are handled; any other type returns 0.
    Select Case vstrAbsenceType 'Cut and Paste from Coded Add/Deduction Screen.
      Case "ASPP"
        objPayASPPs = New clsPayASPPs

        If gobjDRADANIX.QGoldSelectPayASPPForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, objPayASPPs) Then
          ' Only the collection's last item is read; brought-forward days plus this period's days
          ' give the year total.
          lngIterator = objPayASPPs.Count()
          If lngIterator > 0 Then
            dblKITDaysTakenThisPeriod = objPayASPPs.Item(lngIterator).KITDaysTakenThisPeriod
            dblKITDaysBF = objPayASPPs.Item(lngIterator).BFKITDaysTaken
            dblKITDaysTakenThisYear = dblKITDaysBF + dblKITDaysTakenThisPeriod
          End If
        End If
      Case "SAP"
        objPaySAPs = New clsPaySAPs

        If gobjDRADANIX.QGoldSelectPaySAPForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, objPaySAPs) Then
          lngIterator = objPaySAPs.Count()
          If lngIterator > 0 Then
            dblKITDaysTakenThisPeriod = objPaySAPs.Item(lngIterator).KITDays
            dblKITDaysBF = objPaySAPs.Item(lngIterator).BFKITDays
            dblKITDaysTakenThisYear = dblKITDaysBF + dblKITDaysTakenThisPeriod
          End If
        End If

      Case "SMP"
        objPaySMPs = New clsPaySMPs

        If gobjDRADANIX.QGoldSelectPaySMPForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, objPaySMPs) Then
          lngIterator = objPaySMPs.Count()
          If lngIterator > 0 Then
            dblKITDaysTakenThisPeriod = objPaySMPs.Item(lngIterator).KITDays
            dblKITDaysBF = objPaySMPs.Item(lngIterator).BFKITDays
            dblKITDaysTakenThisYear = dblKITDaysBF + dblKITDaysTakenThisPeriod
          End If
        End If
    End Select

    ' CLng rounds half to even, so 2.5 days become 2 and 3.5 become 4.
    KITDaysTaken = CLng(dblKITDaysTakenThisYear)

PROC_EXIT:
    Exit Function

PROC_ERR:
    If UCase(Err.Source) = "CYLENO" Then
      Err.Source = mstr_MODULE_NAME & ".KITDaysTaken"
    End If
    Err.Raise(Err.Number, Err.Source, Err.Description)
    GoTo PROC_EXIT

  End Function
  '-----------------------------------------------------------------------------------------------------
  Public Function SplitDaysTaken(ByVal vstrAbsenceType As String) As Long
    '-----------------------------------------------------------------------------------------------------
    'Mainly used on the shared parental Leave screen to ascertain the split days (balance)
    Dim objPaySharedPLs As clsPaySharedPLs
    Dim dblTotalSplitDaysTaken As Double = 0
    Dim dblSplitDaysTakenThisPeriod As Double
    Dim dblSplitDaysBF As Double
    Dim lngIterator As Long

    On Error GoTo PROC_ERR

    objPaySharedPLs = New clsPaySharedPLs

    ' As with KIT days, only the last shared parental leave record's brought-forward and
    ' this-period split days are added; nothing found gives 0.
    If gobjDRADANIX.QGoldSelectPayshPPforEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, objPaySharedPLs) Then
      lngIterator = objPaySharedPLs.Count()
      If lngIterator > 0 Then
        dblSplitDaysTakenThisPeriod = objPaySharedPLs.Item(lngIterator).SplitDaysTakenThisPeriod
        dblSplitDaysBF = objPaySharedPLs.Item(lngIterator).BFSplitDaysTaken
        dblTotalSplitDaysTaken = dblSplitDaysBF + dblSplitDaysTakenThisPeriod
      End If
    End If

    ' Converted with CLng, so a fractional total is rounded half to even.
    SplitDaysTaken = CLng(dblTotalSplitDaysTaken)

PROC_EXIT:
    Exit Function

PROC_ERR:
    If UCase(Err.Source) = "CYLENO" Then
      Err.Source = mstr_MODULE_NAME & ".SplitDaysTaken"
    End If
    Err.Raise(Err.Number, Err.Source, Err.Description)
    GoTo PROC_EXIT

  End Function

End Module
