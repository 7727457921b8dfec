namespace DraleRix.Payroll.Enums
{
    /// <summary>
    /// The pay reference period definition held as lngenmPRPDefinition. 3 is the tax-period
    /// definition, the value the pension fund code tests for and PayReferencePeriodDefinition.Tax
    /// also stands for.
    /// </summary>
    public enum PRPDefinitionEnum
    {
        PRPBetweenSubmissions = 1,
        PRPAlignedToTaxperiod = 3
    }
}
