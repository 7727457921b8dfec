namespace DraleRix.Email.Enums
{
    /// <summary>
    /// tblCompany.lngEmailDeliveryMethodEnum: how a company's emails are sent.
    /// </summary>
    public enum EmailDeliveryMethod
    {
    }
}
