namespace DRADANIX
{
    /// <summary>
    /// One row of tblLUPensionSchemeType; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsLUPensionSchemeType
    {
        public int PKLUPensionSchemeType { get; set; }
        public string Description { get; set; }
    }

    public class clsLUPensionSchemeTypes : clsEntityCollection<clsLUPensionSchemeType>
    {
    }
}
