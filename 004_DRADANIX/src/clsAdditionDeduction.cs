namespace DRADANIX
{
    /// <summary>
    /// One row of tblAdditionDeduction; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsAdditionDeduction
    {
        public int PKAdditionDeduction { get; set; }
        public bool Addition { get; set; }
        public bool BACSDeduction { get; set; }
        public string Description { get; set; }
        public int FKCompany { get; set; }
        public int FKDepartment { get; set; }
        public int FKGeneralLedger { get; set; }
    }

    public class clsAdditionDeductions : clsEntityCollection<clsAdditionDeduction>
    {
    }
}
