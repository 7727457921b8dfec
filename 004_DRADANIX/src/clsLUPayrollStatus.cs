namespace DRADANIX
{
    /// <summary>
    /// One row of tblLUPayrollStatus; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsLUPayrollStatus
    {
        public int PKLUPayrollStatus { get; set; }
        public string PayrollStatus { get; set; }
    }

    public class clsLUPayrollStatuss : clsEntityCollection<clsLUPayrollStatus>
    {
    }
}
