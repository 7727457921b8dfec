namespace DraleRix.Invoicing.Enums
{
    /// <summary>
    /// lngenmStatus of an invoice; zero, the default, means any status when filtering.
    /// </summary>
    public enum InvoiceStatus
    {
    }
}
