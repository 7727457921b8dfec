namespace DRADANIX
{
    /// <summary>
    /// One row of tblLocation; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsLocation
    {
        public int PKLocation { get; set; }
        public int FKCompany { get; set; }
        public string LocationName { get; set; }
    }

    public class clsLocations : clsEntityCollection<clsLocation>
    {
    }
}
