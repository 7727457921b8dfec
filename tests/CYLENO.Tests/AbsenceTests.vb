Imports System.Globalization
Imports System.Threading
Imports CYLENO

''' <summary>
''' modAbsenceRecording's figures for statutory sick pay, from an employee's pays and sick days.
''' </summary>
<Collection("stand-in")>
Public Class AbsenceTests

    ''' <summary>
    ''' Each test makes its own company and employee through this fixture, so the pays and
    ''' sicknesses it reads belong to that employee alone.
    ''' </summary>
    Private ReadOnly mobjDb As StandInFixture

    Public Sub New(ByVal vobjDb As StandInFixture)
        mobjDb = vobjDb
    End Sub

    ''' <summary>
    ''' Makes a company with the given name and an employee named Sick in it, then sets that
    ''' employee as gobjGlobalData.CurrentEmployee, which the absence functions read, and returns
    ''' the employee's key.
    ''' </summary>
    Private Function UseEmployee(ByVal vstrCompany As String) As Integer
        Dim llngPKEmployee = mobjDb.NewEmployee(mobjDb.NewCompany(vstrCompany), "Sick")
        Dim lobjEmployees As New DRADANIX.clsEmployees

        mobjDb.UseCompany(0)
        gobjDRADANIX.QGoldSelectEntity("Employee", llngPKEmployee, lobjEmployees)
        ' The collection is indexed from 1, so this is the one employee selected by its key.
        gobjGlobalData.CurrentEmployee = lobjEmployees.Item(1)
        Return llngPKEmployee
    End Function

    <Fact>
    Public Sub AverageWeeklyEarningsOfAMonthlyPaidEmployeeAreThePaysOfTheEightWeeksScaledToAWeekAndNoneWhenTheirFrequenciesDiffer()
        Dim llngPKEmployee = UseEmployee("AWE Co")
        Dim ldblAverage As Double
        Dim lintDivisor As Integer

        ' Monthly pays for tax months 1 to 3; the first, paid 28 April, only opens the span, so
        ' its 2000 is left out of the average.
        mobjDb.NewPay(llngPKEmployee, 1, #4/28/2016#, 2000)
        mobjDb.NewPay(llngPKEmployee, 2, #5/27/2016#, 2600)
        Dim llngPKLastPay = mobjDb.NewPay(llngPKEmployee, 3, #6/28/2016#, 2600)
        ' The sickness dates are left blank on the pay form: the pay period's are taken.
        CYLENO.My.MyProject.Forms.frmPayAdditionDeductions.mecStartDate.Text = ""
        CYLENO.My.MyProject.Forms.frmPayAdditionDeductions.mecEndDate.Text = ""

        ' The worked figures: 2600 + 2600 = 5200 over 2 months is 2600 a month, times 12 is 31200
        ' a year, and divided by 52 is 600 a week.
        Assert.True(CalculateAverageWeeklyEarnings(ldblAverage, #6/28/2016#, llngPKEmployee, 3, lintDivisor))

        ' The pays after 28 April up to 28 June: 5200 over 2 months, times 12 / 52.
        Assert.Equal(600.0, ldblAverage)
        Assert.Equal(2, lintDivisor)

        ' Once one of those pays is weekly, the employee is paid irregularly: no average.
        mobjDb.Exec("UPDATE tblPay SET lngFKLUPayFrequency = 2 WHERE lngPKPay = @p0", llngPKLastPay)
        ' Only the False result is checked here; ldblAverage is not checked once the frequencies
        ' differ.
        Assert.False(CalculateAverageWeeklyEarnings(ldblAverage, #6/28/2016#, llngPKEmployee, 3, lintDivisor))
    End Sub

    <Fact>
    Public Sub ASicknessWithin56DaysOfAnEarlierOneLinksToItsPeriodOfIncapacity()
        Dim llngPKEmployee = UseEmployee("PIW Co")
        Dim llngPKPay = mobjDb.NewPay(llngPKEmployee, 2, #5/27/2016#, 2600)
        Dim lcolPaySicks As New DRADANIX.clsPaySicks
        Dim ldtmStartPIW As Date = #5/23/2016#
        Dim ldtmEndPIW As Date = #5/27/2016#
        Dim lblnLastYearPay As Boolean
        Dim ldblSickWeeks As Double
        Dim lintWaitingDays As Integer

        ' The earlier sickness, 2 to 6 May 2016, is saved against the tax month 2 pay with its own
        ' period of incapacity.
        mobjDb.Exec("INSERT INTO tblPaySick (lngFKPay, dtmSickStartDate, dtmSickEndDate, dtmStartPIW, dtmEndPIW, lngQualifyingDays, dblAverageWeeklyEarnings, lngWaitingDays) " &
                    "VALUES (@p0, '20160502', '20160506', '20160502', '20160506', 62, 600, 3)", llngPKPay)
        gobjDRADANIX.QGoldSelectPaySickForEmployee(llngPKEmployee, lcolPaySicks)
        ' The new sickness joins the collection that already holds the saved one, so CalculatePIW
        ' can compare the two.
        Dim lobjSickness = lcolPaySicks.Add("")
        lobjSickness.SickStartDate = ldtmStartPIW
        lobjSickness.SickEndDate = ldtmEndPIW
        lobjSickness.QualifyingDays = 62

        ' From 6 May to 23 May is 17 days, within 56, so the period runs from the earlier start, 2
        ' May, to the new end, 27 May.
        Assert.True(CalculatePIW(ldtmStartPIW, ldtmEndPIW, lobjSickness, lcolPaySicks, lblnLastYearPay, ldblSickWeeks, lintWaitingDays))

        Assert.Equal(#5/2/2016#, ldtmStartPIW)
        Assert.Equal(#5/27/2016#, ldtmEndPIW)
        Assert.Equal(#5/2/2016#, lobjSickness.StartPIW)
        Assert.False(lblnLastYearPay)
    End Sub

    <Fact>
    Public Sub ASicknessMoreThan56DaysAfterAnEarlierOneStartsAPeriodOfItsOwn()
        Dim llngPKEmployee = UseEmployee("New PIW Co")
        Dim llngPKPay = mobjDb.NewPay(llngPKEmployee, 1, #4/28/2016#, 2600)
        Dim lcolPaySicks As New DRADANIX.clsPaySicks
        Dim ldtmStartPIW As Date = #7/4/2016#
        Dim ldtmEndPIW As Date = #7/8/2016#

        ' Here the earlier sickness ends on 6 May and the new one starts on 4 July, 59 days later.
        mobjDb.Exec("INSERT INTO tblPaySick (lngFKPay, dtmSickStartDate, dtmSickEndDate, dtmStartPIW, dtmEndPIW, lngQualifyingDays) VALUES (@p0, '20160502', '20160506', '20160502', '20160506', 62)", llngPKPay)
        gobjDRADANIX.QGoldSelectPaySickForEmployee(llngPKEmployee, lcolPaySicks)
        Dim lobjSickness = lcolPaySicks.Add("")
        lobjSickness.SickStartDate = ldtmStartPIW
        lobjSickness.SickEndDate = ldtmEndPIW
        lobjSickness.QualifyingDays = 62

        ' The ByRef arguments are given as literals, so their outputs are dropped; only the result
        ' and ldtmStartPIW are checked.
        Assert.False(CalculatePIW(ldtmStartPIW, ldtmEndPIW, lobjSickness, lcolPaySicks, False, 0, 0))
        Assert.Equal(#7/4/2016#, ldtmStartPIW)
    End Sub

    <Fact>
    Public Sub AnEmployeesFirstSicknessIsAPeriodOfIncapacityOfItsOwn()
        UseEmployee("First PIW Co")
        Dim lobjSickness As New DRADANIX.clsPaySick With {.SickStartDate = #7/4/2016#, .SickEndDate = #7/8/2016#}

        ' With no earlier sickness saved for this employee, the period takes the sickness's own
        ' start and end.
        Assert.True(SetPIWForPaySick(lobjSickness))
        Assert.Equal(#7/4/2016#, lobjSickness.StartPIW)
        Assert.Equal(#7/8/2016#, lobjSickness.EndPIW)
    End Sub

    <Fact>
    Public Sub ASicknessAfterThe162DaysOfAnSMPExpectedBeforeApril2007IsNotWithinItUnderUSSettings()
        Dim llngPKEmployee = UseEmployee("SMP Co")
        Dim lobjCulture = Thread.CurrentThread.CurrentCulture

        ' 18000101 is the date that DateNotDefined gives, so the actual date and the PRI start are
        ' unset.
        mobjDb.Exec("INSERT INTO tblEmployeeSMP (lngFKEmployee, dtmActualDate, dtmExpectedDate, dtmNotifiedLeaveStart, dtmPRIstart) VALUES (@p0, '18000101', '20070211', '20070121', '18000101')", llngPKEmployee)
        ' Under en-US, month-first settings the result must stay the same; the Finally restores
        ' the thread's culture even when an assert fails.
        Thread.CurrentThread.CurrentCulture = New CultureInfo("en-US")
        Try
            ' Expected on 11 February 2007, before 1 April 2007: the window is 162 days from
            ' Sunday 21 January 2007, so it ends on 1 July.
            Assert.True(WithinSMP26Weeks(llngPKEmployee, #7/1/2007#))
            Assert.False(WithinSMP26Weeks(llngPKEmployee, #7/2/2007#))
        Finally
            Thread.CurrentThread.CurrentCulture = lobjCulture
        End Try
    End Sub

End Class
