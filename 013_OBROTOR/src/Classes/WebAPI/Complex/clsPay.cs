/*
 * Holds one pay's header in Pay together with ten lists, one for each kind of detail record, as
 * plain read-write properties with no logic between them. Nothing here ties a list's items to Pay.
 * Whoever fills the object must put only that pay's records in each list. Whoever reads it must
 * test Pay and every list for null before use, because all eleven fields start null and every
 * setter accepts null.
 */
using System.Collections.Generic;

namespace OBROTOR.Classes.WebAPI.Complex
{
    /// <summary>
    /// Bundles one Standard.clsPay with the records of that pay, one list per kind. Each list
    /// starts null and is assigned only when its kind has records.
    /// </summary>
    public class clsPay
    {
        #region Private Fields

        /// <summary>
        /// Written as Standard.clsPay because inside this namespace a bare clsPay would name this
        /// class itself. Standard resolves to OBROTOR.Classes.WebAPI.Standard through the enclosing
        /// namespace.
        /// </summary>
        private Standard.clsPay _pay = null;
        /// <summary>
        /// A null list and an empty list are different states here, so a reader that only checks
        /// Count throws on a list that was never assigned.
        /// </summary>
        private List<Standard.clsPayAdditionDeduction> _payAdditionDeductions = null;
        private List<Standard.clsPayAEO> _payAEOs = null;
        private List<Standard.clsPayHoliday> _payHolidays = null;
        private List<Standard.clsPayNI> _payNIs = null;
        private List<Standard.clsPayPensionFund> _payPensionFunds = null;
        private List<Standard.clsPaySAP> _paySAPs = null;
        private List<Standard.clsPaySharedPL> _paySharedPLs = null;
        private List<Standard.clsPaySick> _paySicks = null;
        private List<Standard.clsPaySMP> _paySMPs = null;
        private List<Standard.clsPaySPP> _paySPPs = null;

        #endregion Private Fields

        #region Public Properties

        public Standard.clsPay Pay
        {
            get { return _pay; }
            set { _pay = value; }
        }

        /// <summary>
        /// The setter stores the caller's list reference, not a copy, so later adds or removals
        /// made through either reference change what this object holds.
        /// </summary>
        public List<Standard.clsPayAdditionDeduction> PayAdditionDeductions
        {
            get { return _payAdditionDeductions; }
            set { _payAdditionDeductions = value; }
        }

        public List<Standard.clsPayAEO> PayAEOs
        {
            get { return _payAEOs; }
            set { _payAEOs = value; }
        }

        public List<Standard.clsPayHoliday> PayHolidays
        {
            get { return _payHolidays; }
            set { _payHolidays = value; }
        }

        public List<Standard.clsPayNI> PayNIs
        {
            get { return _payNIs; }
            set { _payNIs = value; }
        }

        public List<Standard.clsPayPensionFund> PayPensionFunds
        {
            get { return _payPensionFunds; }
            set { _payPensionFunds = value; }
        }

        public List<Standard.clsPaySAP> PaySAPs
        {
            get { return _paySAPs; }
            set { _paySAPs = value; }
        }

        public List<Standard.clsPaySharedPL> PaySharedPLs
        {
            get { return _paySharedPLs; }
            set { _paySharedPLs = value; }
        }

        public List<Standard.clsPaySick> PaySicks
        {
            get { return _paySicks; }
            set { _paySicks = value; }
        }

        public List<Standard.clsPaySMP> PaySMPs
        {
            get { return _paySMPs; }
            set { _paySMPs = value; }
        }

        public List<Standard.clsPaySPP> PaySPPs
        {
            get { return _paySPPs; }
            set { _paySPPs = value; }
        }

        #endregion Public Properties
    }
}
