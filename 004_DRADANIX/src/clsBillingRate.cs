namespace DRADANIX
{
    /// <summary>
    /// One row of tblBillingRate; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsBillingRate
    {
        public int PKBillingRate { get; set; }
        public int FKCustomer { get; set; }
        public string RateCode { get; set; }
    }

    public class clsBillingRates : clsEntityCollection<clsBillingRate>
    {
    }
}
