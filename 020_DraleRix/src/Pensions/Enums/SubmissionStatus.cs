namespace DraleRix.Pensions.Enums
{
    /// <summary>
    /// The state of a submission, stored as lngenmSubmissionStatus (tblAutoEnrolHistory) and
    /// lngenmContributionSubmissionStatus (tblPay), whose default of zero is None. The member
    /// name leads the audit file name.
    /// </summary>
    public enum SubmissionStatus
    {
        None = 0,
        Unsubmitted = 1,
        Successful = 2,
        Response = 3
    }
}
