namespace DRADANIX
{
    /// <summary>
    /// One row of tblCustomer; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsCustomer
    {
        public int PKCustomer { get; set; }
        public string CustomerCode { get; set; }
        public string CustomerName { get; set; }
    }

    public class clsCustomers : clsEntityCollection<clsCustomer>
    {
    }
}
