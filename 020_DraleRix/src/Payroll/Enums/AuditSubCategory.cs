namespace DraleRix.Payroll.Enums
{
    /// <summary>
    /// The folder level under the category in the audit store; the member name is the folder
    /// name.
    /// </summary>
    public enum AuditSubCategory
    {
        NEST = 1,
        PensionSync = 2
    }
}
