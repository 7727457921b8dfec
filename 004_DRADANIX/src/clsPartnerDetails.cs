namespace DRADANIX
{
    /// <summary>
    /// One row of tblPartnerDetails; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsPartnerDetails
    {
        public int PKPartnerDetails { get; set; }
        public int FKEmployee { get; set; }
    }

    public class clsPartnerDetailss : clsEntityCollection<clsPartnerDetails>
    {
    }
}
