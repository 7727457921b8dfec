/*
 * Bundles one Standard employee record with its pension-fund list and pay list into a single
 * object through three get/set properties; all three start null and the empty constructor sets
 * none, so readers must null-check each one.
 */
using OBROTOR.Classes.WebAPI.Standard;
using System.Collections.Generic;

namespace OBROTOR.Classes.WebAPI.Complex
{
    public class clsEmployee
    {
        #region Private Fields

        /// <summary>
        /// Qualified as Standard.clsEmployee because inside this class the bare name clsEmployee
        /// resolves to the enclosing type, not the imported one.
        /// </summary>
        private Standard.clsEmployee _employee = null;
        private List<clsEmployeePensionFund> _employeePensionFunds = null;
        private List<clsPay> _pays = null;

        #endregion Private Fields

        #region Public Constructors

        public clsEmployee()
        {
        }

        #endregion Public Constructors

        #region Public Properties

        public Standard.clsEmployee Employee
        {
            get
            {
                return _employee;
            }
            set
            {
                _employee = value;
            }
        }

        public List<clsEmployeePensionFund> EmployeePensionFunds
        {
            get
            {
                return _employeePensionFunds;
            }
            set
            {
                _employeePensionFunds = value;
            }
        }

        public List<clsPay> Pays
        {
            get
            {
                return _pays;
            }
            set
            {
                _pays = value;
            }
        }

        #endregion Public Properties
    }
}
