namespace DraleRix.Payroll.Calendar.Enums
{
    /// <summary>
    /// lngenmWeekInMonth of tblCompany and tblActivity; the columns' default of zero is no week.
    /// </summary>
    public enum WeekInMonth
    {
        First = 1,
        Second = 2,
        Third = 3,
        Fourth = 4,
        Last = 5
    }
}
