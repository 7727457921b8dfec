namespace DRADANIX
{
    /// <summary>
    /// One row of tblCompanyExtension; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsCompanyExtension
    {
        public int PKCompanyExtension { get; set; }
        public int AutoRepPayPeriod { get; set; }
        public bool BACSListDates { get; set; }
        public double ContractorUTR { get; set; }
        public int Costings { get; set; }
        public int FKCompany { get; set; }
        public double NextCISDue { get; set; }
        public bool ShowRetainedHolidayPay { get; set; }
    }

    public class clsCompanyExtensions : clsEntityCollection<clsCompanyExtension>
    {
    }
}
