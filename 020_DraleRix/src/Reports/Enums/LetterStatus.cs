namespace DraleRix.Reports.Enums
{
    /// <summary>
    /// tblAutoEnrolHistory.lngenmLetterStatus once a letter has been processed; zero is not yet
    /// processed.
    /// </summary>
    public enum LetterStatus
    {
        Open = 1,
        Archive = 2,
        Benchmark = 3
    }
}
