namespace DraleRix.Payroll.Enums
{
    /// <summary>
    /// The first folder level under a company in the audit store; the member name is the folder
    /// name.
    /// </summary>
    public enum AuditCategory
    {
        Pension = 1
    }
}
