namespace DraleRix.Payroll.Enums
{
    /// <summary>
    /// ALL and All are the same value, spelt both ways by the callers.
    /// </summary>
    public enum EmployeeType
    {
        All = 0,
        ALL = 0,
        Employees = 1,
        Subcontractors = 2
    }
}
