namespace DRADANIX
{
    /// <summary>
    /// One row of tblLUPaymentMethod; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsLUPaymentMethod
    {
        public int PKLUPaymentMethod { get; set; }
        public string PaymentMethod { get; set; }
    }

    public class clsLUPaymentMethods : clsEntityCollection<clsLUPaymentMethod>
    {
    }
}
