namespace DRADANIX
{
    /// <summary>
    /// One row of tblLUPayFrequency; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsLUPayFrequency
    {
        public int PKLUPayFrequency { get; set; }
        public string PayFrequency { get; set; }
    }

    public class clsLUPayFrequencys : clsEntityCollection<clsLUPayFrequency>
    {
    }
}
