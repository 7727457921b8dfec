namespace DRADANIX
{
    /// <summary>
    /// One row of tblDivision; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsDivision
    {
        public int PKDivision { get; set; }
        public string DivisionName { get; set; }
        public int FKCompany { get; set; }
    }

    public class clsDivisions : clsEntityCollection<clsDivision>
    {
    }
}
