namespace DRADANIX
{
    /// <summary>
    /// One row of tblCompanyAutomatedReport; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsCompanyAutomatedReport
    {
        public int PKCompanyAutomatedReport { get; set; }
        public bool CheckingReport { get; set; }
        public int enmRecipient { get; set; }
        public int EnumAction { get; set; }
        public bool FinalReport { get; set; }
        public int FKCompany { get; set; }
        public int FKLUPayFrequency { get; set; }
        public int ReportNumber { get; set; }
    }

    public class clsCompanyAutomatedReports : clsEntityCollection<clsCompanyAutomatedReport>
    {
    }
}
