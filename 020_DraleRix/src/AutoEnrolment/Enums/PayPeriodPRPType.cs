namespace DraleRix.AutoEnrolment.Enums
{
    /// <summary>
    /// tblCompany.lngenmPayPeriodPRPType: whether a pay reference period ends on the pay day in
    /// the period (the pay date reported through RTI, the column's default of zero) or on the
    /// pay period's end date.
    /// </summary>
    public enum PayPeriodPRPType
    {
        UsePaydayInPayPeriod = 0,
        RTI_BASED = 0,
        UsePayPeriodEndDate = 1
    }
}
