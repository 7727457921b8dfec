namespace DraleRix.WorkManagement.Enums
{
    /// <summary>
    /// Parent Activity Display Status.
    /// This state displays how an activity shows on the work calendar
    /// </summary>
    public enum ActivityState
    {
        /// <summary>
        /// Numbering differs from ActivityProgress, where Complete is 6, not 2, so never cast
        /// between them.
        /// </summary>
        Active = 1,
        Complete = 2,
        Warning = 3
    }
}
