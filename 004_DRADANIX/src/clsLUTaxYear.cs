namespace DRADANIX
{
    /// <summary>
    /// One row of tblLUTaxYear; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsLUTaxYear
    {
        public int PKLUTaxYear { get; set; }
        public string TaxYear { get; set; }
    }

    public class clsLUTaxYears : clsEntityCollection<clsLUTaxYear>
    {
    }
}
