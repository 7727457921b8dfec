namespace DraleRix.Payroll.Enums
{
    /// <summary>
    /// The operation a user's saved selection keys (tblSelectionKey) were chosen for.
    /// </summary>
    public enum SelectionOperation
    {
    }
}
