using System.Collections.Generic;

namespace OBROTOR.Classes.WebAPI.Complex
{
    /// <summary>
    /// Container for one company's data as sent through the web API: the company record plus its
    /// divisions, departments, locations, totals, additions and deductions, pension funds and
    /// employees. All members start null and are never created here, so callers must assign each
    /// list before reading it.
    /// </summary>
    public class clsCompany
    {
        
        /// <summary>
        /// Backing fields are plain references; the setters store the caller's object as given, so
        /// changes made through a list reference show up here as well.
        /// </summary>
        OBROTOR.Classes.WebAPI.Standard.clsCompany gc;
        List<Classes.WebAPI.Standard.clsDivision> gd;
        List<Classes.WebAPI.Standard.clsDepartment> ge;
        List<Classes.WebAPI.Standard.clsLocation> gf;
        List<Standard.clsEOYTotal> gg;
        List<Standard.clsAdditionDeduction> gh;
        List<Standard.clsPensionFund> gi;

        List<clsEmployee> gj;

        #region Get/Set Methods

        public OBROTOR.Classes.WebAPI.Standard.clsCompany Company
        {
            get
            {
                return gc;
            }
            set
            {
                gc = value;
            }
        }

        public List<Classes.WebAPI.Standard.clsDivision> Divisions
        {
            get
            {
                return gd;
            }
            set
            {
                gd = value;
            }
        }

        public List<Classes.WebAPI.Standard.clsDepartment> Departments
        {
            get
            {
                return ge;
            }
            set
            {
                ge = value;
            }
        }

        public List<OBROTOR.Classes.WebAPI.Standard.clsLocation> Locations
        {
            get
            {
                return gf;
            }
            set
            {
                gf = value;
            }
        }

        public List<Standard.clsEOYTotal> EOYTotals
        {
            get
            {
                return gg;
            }
            set
            {
                gg = value;
            }
        }

        public List<Standard.clsAdditionDeduction> AdditionDeductions
        {
            get
            {
                return gh;
            }
            set
            {
                gh = value;
            }
        }

        public List<Standard.clsPensionFund> PensionFunds
        {
            get
            {
                return gi;
            }
            set
            {
                gi = value;
            }
        }

        /// <summary>
        /// Singular name but holds the whole employee list; the type is the complex clsEmployee in
        /// this namespace, not a Standard one.
        /// </summary>
        public List<clsEmployee> Employee
        {
            get
            {
                return gj;
            }
            set
            {
                gj = value;
            }
        }


        #endregion



    }

}
