namespace DraleRix.Payroll.Calendar.Enums
{
    /// <summary>
    /// What a month calendar control shows.
    /// </summary>
    public enum CalendarType
    {
        Periods
    }
}
