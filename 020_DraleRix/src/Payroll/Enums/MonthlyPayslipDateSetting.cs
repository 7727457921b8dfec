namespace DraleRix.Payroll.Enums
{
    /// <summary>
    /// tblCompany.lngenmMonthlyPayslipDateSetting: 0 last day of the month, 1 a fixed day of the
    /// month, 2 a set week and weekday (the values the activity scheduler switches on).
    /// </summary>
    public enum MonthlyPayslipDateSetting
    {
        LastDayOfMonth = 0,
        DayOfMonth = 1,
        WeekInMonthAndDayOfWeek = 2
    }
}
