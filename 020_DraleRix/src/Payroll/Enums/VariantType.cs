namespace DraleRix.Payroll.Enums
{
    /// <summary>
    /// tblVariant.lngVariantType; VariantTypeNull is the value given when no variant is found.
    /// </summary>
    public enum VariantType
    {
        VariantTypeNull = 0
    }
}
