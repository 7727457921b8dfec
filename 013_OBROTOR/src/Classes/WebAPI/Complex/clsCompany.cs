/*
 * Groups one company's record with its related lists (divisions, departments, locations, EOY
 * totals, additions and deductions, pension funds and employees) into a single object for the web
 * API layer. It holds no logic. Each property reads or replaces its backing field directly, so
 * callers build the object by assigning each part in turn. No field is initialized, so every
 * property returns null until a caller sets it.
 */
using System.Collections.Generic;

namespace OBROTOR.Classes.WebAPI.Complex
{
    /// <summary>
    /// Shares the simple name clsCompany with the Standard type it wraps, which is why that type is
    /// written fully qualified wherever it appears here.
    /// </summary>
    public class clsCompany
    {
        
        /// <summary>
        /// The single flat company record, kept apart from the collections of related records
        /// below.
        /// </summary>
        OBROTOR.Classes.WebAPI.Standard.clsCompany _company;
        List<Classes.WebAPI.Standard.clsDivision> _divisions;
        List<Classes.WebAPI.Standard.clsDepartment> _departments;
        List<Classes.WebAPI.Standard.clsLocation> _locations;
        List<Standard.clsEOYTotal> _eoyTotals;
        List<Standard.clsAdditionDeduction> _additionDeductions;
        List<Standard.clsPensionFund> _pensionFunds;

        /// <summary>
        /// Unlike the other lists, clsEmployee is not qualified with Standard, so it resolves to a
        /// type in this namespace or an enclosing one.
        /// </summary>
        List<clsEmployee> _employees;

        #region Get/Set Methods

        public OBROTOR.Classes.WebAPI.Standard.clsCompany Company
        {
            get
            {
                return _company;
            }
            set
            {
                _company = value;
            }
        }

        public List<Classes.WebAPI.Standard.clsDivision> Divisions
        {
            get
            {
                return _divisions;
            }
            set
            {
                _divisions = value;
            }
        }

        public List<Classes.WebAPI.Standard.clsDepartment> Departments
        {
            get
            {
                return _departments;
            }
            set
            {
                _departments = value;
            }
        }

        public List<OBROTOR.Classes.WebAPI.Standard.clsLocation> Locations
        {
            get
            {
                return _locations;
            }
            set
            {
                _locations = value;
            }
        }

        public List<Standard.clsEOYTotal> EOYTotals
        {
            get
            {
                return _eoyTotals;
            }
            set
            {
                _eoyTotals = value;
            }
        }

        public List<Standard.clsAdditionDeduction> AdditionDeductions
        {
            get
            {
                return _additionDeductions;
            }
            set
            {
                _additionDeductions = value;
            }
        }

        public List<Standard.clsPensionFund> PensionFunds
        {
            get
            {
                return _pensionFunds;
            }
            set
            {
                _pensionFunds = value;
            }
        }

        /// <summary>
        /// A singular name over a list of employees. Setting it replaces the whole list reference
        /// rather than merging, so the object and the caller then hold the same list.
        /// </summary>
        public List<clsEmployee> Employee
        {
            get
            {
                return _employees;
            }
            set
            {
                _employees = value;
            }
        }


        #endregion



    }

}
