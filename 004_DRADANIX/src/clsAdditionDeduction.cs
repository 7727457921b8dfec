/*
 * Carries data only: descriptive text, many bool flags, two doubles and several int keys, with no
 * logic or checks. clsAdditionDeductions fixes clsEntityCollection to this type and adds no
 * members.
 */
namespace DRADANIX
{
    /// <summary>
    /// One row of tblAdditionDeduction; each property is the column of that name without its type prefix.
    /// </summary>
    public class clsAdditionDeduction
    {
        public int PKAdditionDeduction { get; set; }
        /// <summary>
        /// Every bool flag in this class is false until set, so a new object has all of them off.
        /// </summary>
        public bool Addition { get; set; }
        public bool AttachableEarnings { get; set; }
        public bool BACSDeduction { get; set; }
        public bool CarryForwardDeficit { get; set; }
        public bool CISDedn { get; set; }
        public string Description { get; set; }
        public int enmPortalRowStatus { get; set; }
        /// <summary>
        /// The FK-prefixed ints are 0 when unset; nothing in this class checks them against another
        /// row.
        /// </summary>
        public int FKBillingRate { get; set; }
        public int FKCompany { get; set; }
        public int FKCustomer { get; set; }
        public int FKDepartment { get; set; }
        public int FKGeneralLedger { get; set; }
        public bool GrossUp { get; set; }
        public bool Holiday { get; set; }
        public bool HolidayCredits { get; set; }
        public bool HolidayPay { get; set; }
        /// <summary>
        /// Multiplier and OptionalRate are doubles, 0 until set, and nothing here bounds them.
        /// </summary>
        public double Multiplier { get; set; }
        public bool NIC { get; set; }
        public double OptionalRate { get; set; }
        /// <summary>
        /// An int with no range check; any value is stored.
        /// </summary>
        public int PayslipPriority { get; set; }
        public bool Pension { get; set; }
        public bool QualifyingEarnings { get; set; }
        public bool ReducingBalance { get; set; }
        public bool SalaryExchange { get; set; }
        public string ShortDesc { get; set; }
        public bool Tax { get; set; }
        public bool UmbrellaExp { get; set; }
        public bool Var { get; set; }
        public int WPKAdditionDeduction { get; set; }
    }

    public class clsAdditionDeductions : clsEntityCollection<clsAdditionDeduction>
    {
    }
}
