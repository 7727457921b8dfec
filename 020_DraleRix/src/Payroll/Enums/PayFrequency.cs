namespace DraleRix.Payroll.Enums
{
    /// <summary>
    /// Values 1 to 7 are tblLUPayFrequency.lngenm as the database upgrade sets them (Monthly 1,
    /// Weekly 2, 2-weekly 3, 4-weekly 4, Quarterly 5, Half-Yearly 6, Annual 7). The callers spell
    /// the same frequency in several ways, so each spelling is a member with the same value.
    /// FourWeeklyEvenDate, Daily and Hourly have no lookup row and take values of their own.
    /// </summary>
    public enum PayFrequency
    {
        PayFrequencyNone = 0,
        None = 0,
        NONE = 0,

        PayFrequencyMonthly = 1,
        Monthly = 1,
        MONTHLY = 1,

        PayFrequencyWeekly = 2,
        Weekly = 2,
        WEEKLY = 2,
        Week = 2,

        PayFrequency2Weekly = 3,
        TwoWeekly = 3,
        TWO_WEEKLY = 3,
        Fortnight = 3,
        Fortnightly = 3,
        FortNightly = 3,

        PayFrequency4Weekly = 4,
        FourWeekly = 4,
        FOUR_WEEKLY = 4,
        FourWeek = 4,

        PayFrequencyQuarterly = 5,
        Quarterly = 5,
        QUARTERLY = 5,

        PayFrequencyHalfYearly = 6,
        HalfYearly = 6,
        HALF_YEARLY = 6,
        SixMonthly = 6,

        PayFrequencyAnnually = 7,
        Annual = 7,
        ANNUAL = 7,
        Yearly = 7,

        FourWeeklyEvenDate = 8,
        Daily = 9,
        Hourly = 10
    }
}
