namespace DraleRix.Pensions.Enums
{
    /// <summary>
    /// The two submissions made to a pension provider, as the work-management actions
    /// Submit_New_Members and Submit_Contributions name them. The member name is the audit
    /// store's folder for the submission.
    /// </summary>
    public enum NESTSubmissionType
    {
        New_Members = 1,
        Contributions = 2
    }
}
