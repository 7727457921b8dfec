namespace DraleRix.Pensions.Enums
{
    /// <summary>
    /// As NESTSubmissionType, for submissions through the pension sync service.
    /// </summary>
    public enum PensionSyncSubmissionType
    {
        New_Members = 1,
        Contributions = 2
    }
}
