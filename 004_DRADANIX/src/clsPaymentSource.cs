namespace DRADANIX
{
    /// <summary>
    /// One row of tblPaymentSource; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsPaymentSource
    {
        public int PKPaymentSource { get; set; }
        public int enmPortalStatus { get; set; }
        public int FKCompany { get; set; }
        public string NESTPaymentSourceReference { get; set; }
        public string PaymentSource { get; set; }
        public int WFKCompany { get; set; }
        public int WPKPortalPaymentSource { get; set; }
    }

    public class clsPaymentSources : clsEntityCollection<clsPaymentSource>
    {
    }
}
