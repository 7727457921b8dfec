namespace DRADANIX
{
    /// <summary>
    /// One row of tblTaxDistrict; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsTaxDistrict
    {
        public int PKTaxDistrict { get; set; }
        public string Description { get; set; }
        public string TaxDistrict { get; set; }
    }

    public class clsTaxDistricts : clsEntityCollection<clsTaxDistrict>
    {
    }
}
