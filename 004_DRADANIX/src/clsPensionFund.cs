namespace DRADANIX
{
    /// <summary>
    /// One row of tblPensionFund; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsPensionFund
    {
        public int PKPensionFund { get; set; }
        public int ECONSCONSelection { get; set; }
        public bool EeCalcBetweenLELandUEL { get; set; }
        public bool ErCalcBetweenLELandUEL { get; set; }
        public bool ErPaysEeNIRebate { get; set; }
        public int FKAEGroup { get; set; }
        public int FKBeneficiary { get; set; }
        public int FKCompany { get; set; }
        public int FKGeneralLedger { get; set; }
        public int FKPaymentSource { get; set; }
        public bool IRAPP { get; set; }
        public string PensionFundName { get; set; }
        public string SCONCOMP { get; set; }
        public string SCONCOMPSuffix { get; set; }
        public string SCONCOSR { get; set; }
        public string SCONCOSRSuffix { get; set; }
    }

    public class clsPensionFunds : clsEntityCollection<clsPensionFund>
    {
    }
}
