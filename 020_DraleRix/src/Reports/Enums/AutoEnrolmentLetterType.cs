namespace DraleRix.Reports.Enums
{
    /// <summary>
    /// The auto-enrolment letters and inserts the letter run produces.
    /// </summary>
    public enum AutoEnrolmentLetterType
    {
        AutoEnrolment,
        AutoEnrolmentInsert,
        NonEnrolment,
        Postponement,
        AutoEnrolOnly
    }
}
