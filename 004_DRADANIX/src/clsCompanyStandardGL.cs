/*
 * Carries data only: 45 int properties, namely its own key, FKCompany, 20 with the FKBS_ prefix,
 * 22 with the FKPL_ prefix and FKPLSalarayExchange. There is no logic, and clsCompanyStandardGLs
 * fixes clsEntityCollection to this type without adding members.
 */
namespace DRADANIX
{
    /// <summary>
    /// One row of tblCompanyStandardGL; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsCompanyStandardGL
    {
        public int PKCompanyStandardGL { get; set; }
        /// <summary>
        /// Every key from here on is a plain int, 0 when not set, and nothing in this class checks
        /// it against another row.
        /// </summary>
        public int FKBS_AEODeductions { get; set; }
        public int FKBS_ASPCompensation { get; set; }
        public int FKBS_ASPRecovery { get; set; }
        public int FKBS_EmployeePension { get; set; }
        public int FKBS_EmployerPension { get; set; }
        public int FKBS_LoanDeductions { get; set; }
        public int FKBS_NetEmployeeNI { get; set; }
        public int FKBS_NetEmployerNI { get; set; }
        public int FKBS_NetPay { get; set; }
        public int FKBS_SAPCompensation { get; set; }
        public int FKBS_SAPRecovery { get; set; }
        public int FKBS_ShPPCompensation { get; set; }
        public int FKBS_ShPPRecovery { get; set; }
        public int FKBS_SMPCompensation { get; set; }
        public int FKBS_SMPRecovery { get; set; }
        public int FKBS_SPPCompensation { get; set; }
        public int FKBS_SPPRecovery { get; set; }
        public int FKBS_SSPRecovery { get; set; }
        public int FKBS_StudentLoan { get; set; }
        public int FKBS_TaxPaid { get; set; }
        /// <summary>
        /// After the primary key, the properties are sorted by name, which places FKCompany between
        /// the FKBS_ and FKPL_ groups.
        /// </summary>
        public int FKCompany { get; set; }
        /// <summary>
        /// The FKPL_ group runs to FKPL_TotalGrossPay, and several of its names repeat those in the
        /// FKBS_ group. They are still separate properties, and setting one leaves its counterpart
        /// unchanged.
        /// </summary>
        public int FKPL_AEOAdminCharges { get; set; }
        public int FKPL_ASPCompensation { get; set; }
        public int FKPL_ASPPaid { get; set; }
        public int FKPL_ASPRecovery { get; set; }
        public int FKPL_BasicPay { get; set; }
        public int FKPL_EmployerPension { get; set; }
        public int FKPL_NetEmployerNI { get; set; }
        public int FKPL_SAPCompensation { get; set; }
        public int FKPL_SAPPaid { get; set; }
        public int FKPL_SAPRecovery { get; set; }
        public int FKPL_ShPPCompensation { get; set; }
        public int FKPL_ShPPPaid { get; set; }
        public int FKPL_ShPPRecovery { get; set; }
        public int FKPL_SMPCompensation { get; set; }
        public int FKPL_SMPPaid { get; set; }
        public int FKPL_SMPRecovery { get; set; }
        public int FKPL_SPPCompensation { get; set; }
        public int FKPL_SPPPaid { get; set; }
        public int FKPL_SPPRecovery { get; set; }
        public int FKPL_SSPPaid { get; set; }
        public int FKPL_SSPRecovery { get; set; }
        public int FKPL_TotalGrossPay { get; set; }
        public int FKPLSalarayExchange { get; set; }
    }

    /// <summary>
    /// Adds nothing to clsEntityCollection; it only fixes the element type.
    /// </summary>
    public class clsCompanyStandardGLs : clsEntityCollection<clsCompanyStandardGL>
    {
    }
}
