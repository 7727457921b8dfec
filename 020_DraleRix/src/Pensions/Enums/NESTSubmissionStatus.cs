namespace DraleRix.Pensions.Enums
{
    /// <summary>
    /// The state of a NEST transaction (tblNestTransaction).
    /// </summary>
    public enum NESTSubmissionStatus
    {
        Completed = 1
    }
}
