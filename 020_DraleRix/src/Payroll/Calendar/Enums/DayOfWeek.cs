namespace DraleRix.Payroll.Calendar.Enums
{
    /// <summary>
    /// lngenmDayOfWeek of tblCompany and tblActivity. Monday is 1, so the columns' default of
    /// zero is no day.
    /// </summary>
    public enum DayOfWeek
    {
        Monday = 1,
        Tuesday = 2,
        Wednesday = 3,
        Thursday = 4,
        Friday = 5,
        Saturday = 6,
        Sunday = 7
    }
}
