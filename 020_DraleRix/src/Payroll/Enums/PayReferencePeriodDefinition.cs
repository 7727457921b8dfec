namespace DraleRix.Payroll.Enums
{
    /// <summary>
    /// Compared with the same lngenmPRPDefinition value as PRPDefinitionEnum, where the tax
    /// period definition is 3.
    /// </summary>
    public enum PayReferencePeriodDefinition
    {
        Tax = 3
    }
}
