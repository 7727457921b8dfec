namespace DRADANIX
{
    /// <summary>
    /// One row of tblVariant; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsVariant
    {
        public int PKVariant { get; set; }
        public string ApplicationTitle { get; set; }
        public int VariantType { get; set; }
    }

    public class clsVariants : clsEntityCollection<clsVariant>
    {
    }
}
