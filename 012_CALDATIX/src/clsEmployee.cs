/*
 * Business-layer operations for employee rows. Most methods are thin wrappers that pass selects,
 * inserts, updates and deletes to clsDALEmployee. The rest derive values from an employee or
 * company row: auto-enrolment postponement types and dates, state pension age, annual salary, and
 * simple status checks. Each wrapper builds a fresh clsDALEmployee per call and keeps nothing
 * between calls, so the only shared state is the two static pension-date tables. The postponement
 * methods chain: GetPostponementType picks the kind, GetPostponementStartDate gives the period
 * start, and the two GetDerived…PostponementEndDate methods find the first period end on or after
 * the start and add the company's configured number of periods. Insert and update validate through
 * clsEmployeeValidate before writing, while SaveRow writes without validating.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Data;
using System.Data.SqlClient;
using System.Globalization;
using System.Windows.Forms;

using BELNETIX;
using DraleRix.Generic;
using clsDefaultColumnValues = DraleRix.Generic.Constants.clsDefaultColumnValues;
using DraleRix.Payroll;
using DraleRix.Payroll.Enums;
using DraleRix.Pensions.Enums;
using DraleRix.AutoEnrolment.Enums;

namespace CALDATIX
{
    /// <summary>
    /// Holds no instance state, so a new instance can be made per call, as GetEmployeeName does
    /// with its own clsEmployee. Every public read or write takes its data tables and keys through
    /// parameters.
    /// </summary>
    public class clsEmployee
    {
        /// <summary>
        /// Each row spans one month of birth dates, from the 6th to the 5th of the next month with
        /// both ends inclusive, followed by the pension-age date for that span. All strings are
        /// day/month/year. The rows run in order with no gaps from 06/04/1950 to 05/10/1954, 54
        /// rows in all. Births after the last row fall through to the fixed age of 68 in
        /// GetRetirementAge and count as not retired in IsEmployeeRetired.
        /// </summary>
        private static readonly string[,] astrFEMALE_PENSION_AGE_DATES = new string[,]
        {
            { "06/04/1950", "05/05/1950", "06/05/2010" },
            { "06/05/1950", "05/06/1950", "06/07/2010" },
            { "06/06/1950", "05/07/1950", "06/09/2010" },
            { "06/07/1950", "05/08/1950", "06/11/2010" },
            { "06/08/1950", "05/09/1950", "06/01/2011" },
            { "06/09/1950", "05/10/1950", "06/03/2011" },
            { "06/10/1950", "05/11/1950", "06/05/2011" },
            { "06/11/1950", "05/12/1950", "06/07/2011" },
            { "06/12/1950", "05/01/1951", "06/09/2011" },
            { "06/01/1951", "05/02/1951", "06/11/2011" },
            { "06/02/1951", "05/03/1951", "06/01/2012" },
            { "06/03/1951", "05/04/1951", "06/03/2012" },
            { "06/04/1951", "05/05/1951", "06/05/2012" },
            { "06/05/1951", "05/06/1951", "06/07/2012" },
            { "06/06/1951", "05/07/1951", "06/09/2012" },
            { "06/07/1951", "05/08/1951", "06/11/2012" },
            { "06/08/1951", "05/09/1951", "06/01/2013" },
            { "06/09/1951", "05/10/1951", "06/03/2013" },
            { "06/10/1951", "05/11/1951", "06/05/2013" },
            { "06/11/1951", "05/12/1951", "06/07/2013" },
            { "06/12/1951", "05/01/1952", "06/09/2013" },
            { "06/01/1952", "05/02/1952", "06/11/2013" },
            { "06/02/1952", "05/03/1952", "06/01/2014" },
            { "06/03/1952", "05/04/1952", "06/03/2014" },
            { "06/04/1952", "05/05/1952", "06/05/2014" },
            { "06/05/1952", "05/06/1952", "06/07/2014" },
            { "06/06/1952", "05/07/1952", "06/09/2014" },
            { "06/07/1952", "05/08/1952", "06/11/2014" },
            { "06/08/1952", "05/09/1952", "06/01/2015" },
            { "06/09/1952", "05/10/1952", "06/03/2015" },
            { "06/10/1952", "05/11/1952", "06/05/2015" },
            { "06/11/1952", "05/12/1952", "06/07/2015" },
            { "06/12/1952", "05/01/1953", "06/09/2015" },
            { "06/01/1953", "05/02/1953", "06/11/2015" },
            { "06/02/1953", "05/03/1953", "06/01/2016" },
            { "06/03/1953", "05/04/1953", "06/03/2016" },
            { "06/04/1953", "05/05/1953", "06/07/2016" },
            { "06/05/1953", "05/06/1953", "06/11/2016" },
            { "06/06/1953", "05/07/1953", "06/03/2017" },
            { "06/07/1953", "05/08/1953", "06/07/2017" },
            { "06/08/1953", "05/09/1953", "06/11/2017" },
            { "06/09/1953", "05/10/1953", "06/03/2018" },
            { "06/10/1953", "05/11/1953", "06/07/2018" },
            { "06/11/1953", "05/12/1953", "06/11/2018" },
            { "06/12/1953", "05/01/1954", "06/03/2019" },
            { "06/01/1954", "05/02/1954", "06/05/2019" },
            { "06/02/1954", "05/03/1954", "06/07/2019" },
            { "06/03/1954", "05/04/1954", "06/09/2019" },
            { "06/04/1954", "05/05/1954", "06/11/2019" },
            { "06/05/1954", "05/06/1954", "06/01/2020" },
            { "06/06/1954", "05/07/1954", "06/03/2020" },
            { "06/07/1954", "05/08/1954", "06/05/2020" },
            { "06/08/1954", "05/09/1954", "06/07/2020" },
            { "06/09/1954", "05/10/1954", "06/09/2020" }
        };

        /// <summary>
        /// Same three-column day/month/year layout as the female table, covering births from
        /// 06/12/1953 to 05/10/1954 in 10 rows. Each row matches the female row for the same birth
        /// span, so both sexes reach the same date from 06/12/1953 on. Earlier male births are
        /// handled by the fixed age of 65 instead.
        /// </summary>
        private static readonly string[,] astrMALE_PENSION_AGE_DATES = new string[,]
        {
            { "06/12/1953", "05/01/1954", "06/03/2019" },
            { "06/01/1954", "05/02/1954", "06/05/2019" },
            { "06/02/1954", "05/03/1954", "06/07/2019" },
            { "06/03/1954", "05/04/1954", "06/09/2019" },
            { "06/04/1954", "05/05/1954", "06/11/2019" },
            { "06/05/1954", "05/06/1954", "06/01/2020" },
            { "06/06/1954", "05/07/1954", "06/03/2020" },
            { "06/07/1954", "05/08/1954", "06/05/2020" },
            { "06/08/1954", "05/09/1954", "06/07/2020" },
            { "06/09/1954", "05/10/1954", "06/09/2020" }
        };

        /// <summary>
        /// Fills rdtEmployee with the row for vintPK through the data layer and returns its found
        /// flag. Both catch blocks clear the flag and rethrow, so a false return only ever comes
        /// from the data layer's own result, never from a failure. GetEmployeeName relies on a true
        /// result before reading Rows[0].
        /// </summary>
        public bool GetEmployeeRow(int vintPK, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
        {
            bool blnFound = true;
            clsDALEmployee objDALEmployee = new clsDALEmployee();
            try
            {
                blnFound = objDALEmployee.SelectRow(vintPK, ref rdtEmployee);
            }
            catch (SqlException SQLex)
            {
                blnFound = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFound = false;
                throw ex;
            }
            return blnFound;
        }
        /// <summary>
        /// Loads the rows that the data layer's SelectRows returns into rdtEmployee. No company
        /// filter is applied at this level, and the returned flag is that call's result.
        /// </summary>
        public bool GetEmployeeRows(ref dstEmployee.tblEmployeeDataTable rdtEmployee)
        {
            bool blnFound = true;
            clsDALEmployee objDALEmployee = new clsDALEmployee();
            try
            {
                blnFound = objDALEmployee.SelectRows(ref rdtEmployee);
            }
            catch (SqlException SQLex)
            {
                blnFound = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFound = false;
                throw ex;
            }
            return blnFound;
        }
        /// <summary>
        /// Deletes one employee by primary key through the data layer. Nothing else is removed by
        /// this method, and the result is the data layer's flag.
        /// </summary>
        public bool DeleteEmployeeRow(int vintPK)
        {
            bool blnDeleted = true;
            clsDALEmployee objDALEmployee = new clsDALEmployee();
            try
            {
                blnDeleted = objDALEmployee.DeleteRow(vintPK);
            }
            catch (SqlException SQLex)
            {
                blnDeleted = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnDeleted = false;
                throw ex;
            }
            return blnDeleted;
        }

        /// <summary>
        /// Removes employee rows through DeleteRows with no key passed at all.
        /// DeleteRowsByFKCompany is the form that limits the delete to one company.
        /// </summary>
        public bool DeleteEmployeeRows()
        {
            bool blnDeleted = true;
            clsDALEmployee objDALEmployee = new clsDALEmployee();
            try
            {
                blnDeleted = objDALEmployee.DeleteRows();
            }
            catch (SqlException SQLex)
            {
                blnDeleted = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnDeleted = false;
                throw ex;
            }
            return blnDeleted;
        }
        /// <summary>
        /// Validates first and writes only if ValidateEmployee passes. On failure nothing reaches
        /// the database, false is returned, rintPKRowJustInserted keeps the value passed in, and
        /// the reasons are left in rlsBLLMessage for the caller to show. On success
        /// rintPKRowJustInserted is handed by reference to the data layer's insert.
        /// </summary>
        public bool InsertRow(dstEmployee.tblEmployeeRow vdrEmployee, ref int rintPKRowJustInserted, 
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnInserted = true;
            clsDALEmployee objDALEmployee = new clsDALEmployee();
            clsEmployeeValidate objEmployeeValidate = new clsEmployeeValidate();
            try
            {
                if (objEmployeeValidate.ValidateEmployee(vdrEmployee, ref rlsBLLMessage))
                {
                    blnInserted = objDALEmployee.InsertRow(vdrEmployee, ref rintPKRowJustInserted);
                }
                else
                {
                    blnInserted = false;
                }
            }
            catch (SqlException SQLex)
            {
                blnInserted = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnInserted = false;
                throw ex;
            }
            return blnInserted;
        }

        /// <summary>
        /// Same validate-then-insert rule, but the insert runs on the caller's connection and
        /// transaction. Nothing here opens, commits or rolls back. A validation failure returns
        /// false without using the transaction, which stays open for the caller to end.
        /// </summary>
        public bool InsertRow(dstEmployee.tblEmployeeRow vdrEmployee, ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnInserted = true;
            clsDALEmployee objDALEmployee = new clsDALEmployee();
            clsEmployeeValidate objEmployeeValidate = new clsEmployeeValidate();
            try
            {
                if (objEmployeeValidate.ValidateEmployee(vdrEmployee, ref rlsBLLMessage))
                {
                    blnInserted = objDALEmployee.InsertRow(vdrEmployee, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnInserted = false;
                }
            }
            catch (SqlException SQLex)
            {
                blnInserted = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnInserted = false;
                throw ex;
            }
            return blnInserted;
        }
        /// <summary>
        /// Validation gates the update the same way as InsertRow: a row that fails returns false
        /// with the messages in rlsBLLMessage, and no update is sent.
        /// </summary>
        public bool UpdateRow(dstEmployee.tblEmployeeRow vdrEmployee, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnUpdated = true;
            clsDALEmployee objDALEmployee = new clsDALEmployee();
            clsEmployeeValidate objEmployeeValidate = new clsEmployeeValidate();
            try
            {
                if (objEmployeeValidate.ValidateEmployee(vdrEmployee, ref rlsBLLMessage))
                {
                    blnUpdated = objDALEmployee.UpdateRow(vdrEmployee);
                }
                else
                {
                    blnUpdated = false;
                }
            }
            catch (SqlException SQLex)
            {
                blnUpdated = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnUpdated = false;
                throw ex;
            }
            return blnUpdated;
        }

        /// <summary>
        /// Transactional form of UpdateRow. The connection and transaction are only passed through,
        /// so commit and rollback stay with the caller.
        /// </summary>
        public bool UpdateRow(dstEmployee.tblEmployeeRow vdrEmployee, ref List<clsBLLMessage> rlsBLLMessage, 
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnUpdated = true;
            clsDALEmployee objDALEmployee = new clsDALEmployee();
            clsEmployeeValidate objEmployeeValidate = new clsEmployeeValidate();
            try
            {
                if (objEmployeeValidate.ValidateEmployee(vdrEmployee, ref rlsBLLMessage))
                {
                    blnUpdated = objDALEmployee.UpdateRow(vdrEmployee, ref rcnn, ref rtrn);
                }
                else
                {
                    blnUpdated = false;
                }
            }
            catch (SqlException SQLex)
            {
                blnUpdated = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnUpdated = false;
                throw ex;
            }
            return blnUpdated;
        }

        /// <summary>
        /// Chooses update or insert by the key: lngPKEmployee above 0 updates, and 0 or below
        /// inserts. For example, a row with key 42 is updated, while a row with key 0 or a negative
        /// key is inserted and its key is passed back through rintPKRowJustInserted. Unlike
        /// InsertRow and UpdateRow, this path never calls clsEmployeeValidate, and rlsBLLMessage is
        /// neither read nor written.
        /// </summary>
        public bool SaveRow(dstEmployee.tblEmployeeRow vdrEmployee, ref int rintPKRowJustInserted,
             ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnModified = true;
            clsDALEmployee objDALEmployee = new clsDALEmployee();

            try
            {
                if (vdrEmployee.lngPKEmployee > 0)
                {
                    blnModified = objDALEmployee.UpdateRow(vdrEmployee);
                }
                else
                {
                    blnModified = objDALEmployee.InsertRow(vdrEmployee, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException SQLex)
            {
                blnModified = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnModified = false;
                throw ex;
            }
            return blnModified;
        }

        /// <summary>
        /// Transactional form of SaveRow, with the same key test and the same absence of
        /// validation. Both branches run on the caller's connection and transaction.
        /// </summary>
        public bool SaveRow(dstEmployee.tblEmployeeRow vdrEmployee, ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnModified = true;
            clsDALEmployee objDALEmployee = new clsDALEmployee();

            try
            {
                if (vdrEmployee.lngPKEmployee > 0)
                {
                    blnModified = objDALEmployee.UpdateRow(vdrEmployee, ref rcnn, ref rtrn);
                }
                else
                {
                    blnModified = objDALEmployee.InsertRow(vdrEmployee, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException SQLex)
            {
                blnModified = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnModified = false;
                throw ex;
            }
            return blnModified;
        }


        /// <summary>
        /// Fills rdtEmployee with the employees whose company key equals vintFK. This method and
        /// each GetRowsByFK… method after it share one shape: a new data-layer object, one select
        /// on a single foreign key, and the data layer's found flag returned, with exceptions
        /// rethrown after the local flag is cleared.
        /// </summary>
        public bool GetRowsByFKCompany(int vintFK, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
        {
            bool blnFound = true;
            clsDALEmployee objDALEmployee = new clsDALEmployee();
            try
            {
                blnFound = objDALEmployee.SelectByFKCompany(vintFK, ref rdtEmployee);
            }
            catch (SqlException SQLex)
            {
                blnFound = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFound = false;
                throw ex;
            }
            return blnFound;
        }
        /// <summary>
        /// Selects by bank-account key, such as the per-call account that SetEmployeeForeignKeys
        /// saves and assigns to a new employee.
        /// </summary>
        public bool GetRowsByFKBankAccount(int vintFK, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
        {
            bool blnFound = true;
            clsDALEmployee objDALEmployee = new clsDALEmployee();
            try
            {
                blnFound = objDALEmployee.SelectByFKBankAccount(vintFK, ref rdtEmployee);
            }
            catch (SqlException SQLex)
            {
                blnFound = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFound = false;
                throw ex;
            }
            return blnFound;
        }
        /// <summary>
        /// Division, department and location selects match the keys that SetEmployeeForeignKeys
        /// gets back from the InsertNoneRow calls for a company.
        /// </summary>
        public bool GetRowsByFKDivision(int vintFK, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
        {
            bool blnFound = true;
            clsDALEmployee objDALEmployee = new clsDALEmployee();
            try
            {
                blnFound = objDALEmployee.SelectByFKDivision(vintFK, ref rdtEmployee);
            }
            catch (SqlException SQLex)
            {
                blnFound = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFound = false;
                throw ex;
            }
            return blnFound;
        }
        public bool GetRowsByFKDepartment(int vintFK, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
        {
            bool blnFound = true;
            clsDALEmployee objDALEmployee = new clsDALEmployee();
            try
            {
                blnFound = objDALEmployee.SelectByFKDepartment(vintFK, ref rdtEmployee);
            }
            catch (SqlException SQLex)
            {
                blnFound = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFound = false;
                throw ex;
            }
            return blnFound;
        }
        public bool GetRowsByFKLocation(int vintFK, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
        {
            bool blnFound = true;
            clsDALEmployee objDALEmployee = new clsDALEmployee();
            try
            {
                blnFound = objDALEmployee.SelectByFKLocation(vintFK, ref rdtEmployee);
            }
            catch (SqlException SQLex)
            {
                blnFound = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFound = false;
                throw ex;
            }
            return blnFound;
        }
        /// <summary>
        /// The lookup selects from here on, title through payment source, differ only in which
        /// employee column is matched against vintFK.
        /// </summary>
        public bool GetRowsByFKLUTitle(int vintFK, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
        {
            bool blnFound = true;
            clsDALEmployee objDALEmployee = new clsDALEmployee();
            try
            {
                blnFound = objDALEmployee.SelectByFKLUTitle(vintFK, ref rdtEmployee);
            }
            catch (SqlException SQLex)
            {
                blnFound = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFound = false;
                throw ex;
            }
            return blnFound;
        }
        public bool GetRowsByFKLUNICode(int vintFK, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
        {
            bool blnFound = true;
            clsDALEmployee objDALEmployee = new clsDALEmployee();
            try
            {
                blnFound = objDALEmployee.SelectByFKLUNICode(vintFK, ref rdtEmployee);
            }
            catch (SqlException SQLex)
            {
                blnFound = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFound = false;
                throw ex;
            }
            return blnFound;
        }
        public bool GetRowsByFKLUPayrollStatus(int vintFK, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
        {
            bool blnFound = true;
            clsDALEmployee objDALEmployee = new clsDALEmployee();
            try
            {
                blnFound = objDALEmployee.SelectByFKLUPayrollStatus(vintFK, ref rdtEmployee);
            }
            catch (SqlException SQLex)
            {
                blnFound = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFound = false;
                throw ex;
            }
            return blnFound;
        }
        public bool GetRowsByFKLUPaymentMethod(int vintFK, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
        {
            bool blnFound = true;
            clsDALEmployee objDALEmployee = new clsDALEmployee();
            try
            {
                blnFound = objDALEmployee.SelectByFKLUPaymentMethod(vintFK, ref rdtEmployee);
            }
            catch (SqlException SQLex)
            {
                blnFound = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFound = false;
                throw ex;
            }
            return blnFound;
        }
        public bool GetRowsByFKLUVPDBName(int vintFK, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
        {
            bool blnFound = true;
            clsDALEmployee objDALEmployee = new clsDALEmployee();
            try
            {
                blnFound = objDALEmployee.SelectByFKLUVPDBName(vintFK, ref rdtEmployee);
            }
            catch (SqlException SQLex)
            {
                blnFound = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFound = false;
                throw ex;
            }
            return blnFound;
        }
        /// <summary>
        /// Selects by pay-frequency key. SetEmployeeForeignKeys copies this key from the company
        /// row, and IsEmployeePaidInXWeekIncrements maps it to a weekly-based cycle or not.
        /// </summary>
        public bool GetRowsByFKLUPayFrequency(int vintFK, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
        {
            bool blnFound = true;
            clsDALEmployee objDALEmployee = new clsDALEmployee();
            try
            {
                blnFound = objDALEmployee.SelectByFKLUPayFrequency(vintFK, ref rdtEmployee);
            }
            catch (SqlException SQLex)
            {
                blnFound = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFound = false;
                throw ex;
            }
            return blnFound;
        }
        public bool GetRowsByFKLUPensionSchemeType(int vintFK, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
        {
            bool blnFound = true;
            clsDALEmployee objDALEmployee = new clsDALEmployee();
            try
            {
                blnFound = objDALEmployee.SelectByFKLUPensionSchemeType(vintFK, ref rdtEmployee);
            }
            catch (SqlException SQLex)
            {
                blnFound = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFound = false;
                throw ex;
            }
            return blnFound;
        }
        public bool GetRowsByFKAEGroup(int vintFK, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
        {
            bool blnFound = true;
            clsDALEmployee objDALEmployee = new clsDALEmployee();
            try
            {
                blnFound = objDALEmployee.SelectByFKAEGroup(vintFK, ref rdtEmployee);
            }
            catch (SqlException SQLex)
            {
                blnFound = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFound = false;
                throw ex;
            }
            return blnFound;
        }
        public bool GetRowsByFKPaymentSource(int vintFK, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
        {
            bool blnFound = true;
            clsDALEmployee objDALEmployee = new clsDALEmployee();
            try
            {
                blnFound = objDALEmployee.SelectByFKPaymentSource(vintFK, ref rdtEmployee);
            }
            catch (SqlException SQLex)
            {
                blnFound = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnFound = false;
                throw ex;
            }
            return blnFound;
        }
        /// <summary>
        /// Deletes the employees of one company. Each DeleteRowsByFK… method after it has the same
        /// wrapper shape and passes only vintFK to its data-layer delete, so a key shared by many
        /// employees can remove many rows in one call.
        /// </summary>
        public bool DeleteRowsByFKCompany(int vintFK)
        {
            bool blnDeleted = true;
            clsDALEmployee objDALEmployee = new clsDALEmployee();
            try
            {
                blnDeleted = objDALEmployee.DeleteByFKCompany(vintFK);
            }
            catch (SqlException SQLex)
            {
                blnDeleted = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnDeleted = false;
                throw ex;
            }
            return blnDeleted;
        }
        public bool DeleteRowsByFKBankAccount(int vintFK)
        {
            bool blnDeleted = true;
            clsDALEmployee objDALEmployee = new clsDALEmployee();
            try
            {
                blnDeleted = objDALEmployee.DeleteByFKBankAccount(vintFK);
            }
            catch (SqlException SQLex)
            {
                blnDeleted = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnDeleted = false;
                throw ex;
            }
            return blnDeleted;
        }
        public bool DeleteRowsByFKDivision(int vintFK)
        {
            bool blnDeleted = true;
            clsDALEmployee objDALEmployee = new clsDALEmployee();
            try
            {
                blnDeleted = objDALEmployee.DeleteByFKDivision(vintFK);
            }
            catch (SqlException SQLex)
            {
                blnDeleted = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnDeleted = false;
                throw ex;
            }
            return blnDeleted;
        }
        public bool DeleteRowsByFKDepartment(int vintFK)
        {
            bool blnDeleted = true;
            clsDALEmployee objDALEmployee = new clsDALEmployee();
            try
            {
                blnDeleted = objDALEmployee.DeleteByFKDepartment(vintFK);
            }
            catch (SqlException SQLex)
            {
                blnDeleted = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnDeleted = false;
                throw ex;
            }
            return blnDeleted;
        }
        public bool DeleteRowsByFKLocation(int vintFK)
        {
            bool blnDeleted = true;
            clsDALEmployee objDALEmployee = new clsDALEmployee();
            try
            {
                blnDeleted = objDALEmployee.DeleteByFKLocation(vintFK);
            }
            catch (SqlException SQLex)
            {
                blnDeleted = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnDeleted = false;
                throw ex;
            }
            return blnDeleted;
        }
        /// <summary>
        /// Only the lookup key is passed here, with no company key, so the scope of the delete is
        /// whatever the data layer's DeleteByFKLUTitle applies to that key.
        /// </summary>
        public bool DeleteRowsByFKLUTitle(int vintFK)
        {
            bool blnDeleted = true;
            clsDALEmployee objDALEmployee = new clsDALEmployee();
            try
            {
                blnDeleted = objDALEmployee.DeleteByFKLUTitle(vintFK);
            }
            catch (SqlException SQLex)
            {
                blnDeleted = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnDeleted = false;
                throw ex;
            }
            return blnDeleted;
        }
        public bool DeleteRowsByFKLUNICode(int vintFK)
        {
            bool blnDeleted = true;
            clsDALEmployee objDALEmployee = new clsDALEmployee();
            try
            {
                blnDeleted = objDALEmployee.DeleteByFKLUNICode(vintFK);
            }
            catch (SqlException SQLex)
            {
                blnDeleted = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnDeleted = false;
                throw ex;
            }
            return blnDeleted;
        }
        public bool DeleteRowsByFKLUPayrollStatus(int vintFK)
        {
            bool blnDeleted = true;
            clsDALEmployee objDALEmployee = new clsDALEmployee();
            try
            {
                blnDeleted = objDALEmployee.DeleteByFKLUPayrollStatus(vintFK);
            }
            catch (SqlException SQLex)
            {
                blnDeleted = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnDeleted = false;
                throw ex;
            }
            return blnDeleted;
        }
        public bool DeleteRowsByFKLUPaymentMethod(int vintFK)
        {
            bool blnDeleted = true;
            clsDALEmployee objDALEmployee = new clsDALEmployee();
            try
            {
                blnDeleted = objDALEmployee.DeleteByFKLUPaymentMethod(vintFK);
            }
            catch (SqlException SQLex)
            {
                blnDeleted = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnDeleted = false;
                throw ex;
            }
            return blnDeleted;
        }
        public bool DeleteRowsByFKLUVPDBName(int vintFK)
        {
            bool blnDeleted = true;
            clsDALEmployee objDALEmployee = new clsDALEmployee();
            try
            {
                blnDeleted = objDALEmployee.DeleteByFKLUVPDBName(vintFK);
            }
            catch (SqlException SQLex)
            {
                blnDeleted = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnDeleted = false;
                throw ex;
            }
            return blnDeleted;
        }
        public bool DeleteRowsByFKLUPayFrequency(int vintFK)
        {
            bool blnDeleted = true;
            clsDALEmployee objDALEmployee = new clsDALEmployee();
            try
            {
                blnDeleted = objDALEmployee.DeleteByFKLUPayFrequency(vintFK);
            }
            catch (SqlException SQLex)
            {
                blnDeleted = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnDeleted = false;
                throw ex;
            }
            return blnDeleted;
        }
        public bool DeleteRowsByFKLUPensionSchemeType(int vintFK)
        {
            bool blnDeleted = true;
            clsDALEmployee objDALEmployee = new clsDALEmployee();
            try
            {
                blnDeleted = objDALEmployee.DeleteByFKLUPensionSchemeType(vintFK);
            }
            catch (SqlException SQLex)
            {
                blnDeleted = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnDeleted = false;
                throw ex;
            }
            return blnDeleted;
        }
        public bool DeleteRowsByFKAEGroup(int vintFK)
        {
            bool blnDeleted = true;
            clsDALEmployee objDALEmployee = new clsDALEmployee();
            try
            {
                blnDeleted = objDALEmployee.DeleteByFKAEGroup(vintFK);
            }
            catch (SqlException SQLex)
            {
                blnDeleted = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnDeleted = false;
                throw ex;
            }
            return blnDeleted;
        }
        public bool DeleteRowsByFKPaymentSource(int vintFK)
        {
            bool blnDeleted = true;
            clsDALEmployee objDALEmployee = new clsDALEmployee();
            try
            {
                blnDeleted = objDALEmployee.DeleteByFKPaymentSource(vintFK);
            }
            catch (SqlException SQLex)
            {
                blnDeleted = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnDeleted = false;
                throw ex;
            }
            return blnDeleted;
        }
        /// <summary>
        /// Fills in every foreign key of an employee row with starting values. It saves a new bank
        /// account row, gets keys from InsertNoneRow for division, department and location, looks
        /// up title, NI code, payroll status and payment method by fixed names, copies pay
        /// frequency from the company, and sets the remaining keys to 0. Each step overwrites
        /// blnRetVal and the company read comes last, so the return value is only the company
        /// lookup result.
        /// </summary>
        public bool SetEmployeeForeignKeys(ref dstEmployee.tblEmployeeRow rdrEmployee)
        {
            List<clsBLLMessage> lsBLLMessage = new List<clsBLLMessage>();
            bool blnRetVal = true;

            clsCompany objCompany = new clsCompany();
            dstCompany.tblCompanyDataTable dtCompany = new dstCompany.tblCompanyDataTable();
            dstCompany.tblCompanyRow drCompany;
            clsLUBank objLUBank = new clsLUBank();
            dstLUBank.tblLUBankDataTable dtLUBank = new dstLUBank.tblLUBankDataTable();
            clsBankAccount objBankAccount = new clsBankAccount();
            dstBankAccount.tblBankAccountDataTable dtBankAccount = new dstBankAccount.tblBankAccountDataTable();
            dstBankAccount.tblBankAccountRow drBankAccount;
            clsDivision objDivision = new clsDivision();
            dstDivision.tblDivisionDataTable dtDivision = new dstDivision.tblDivisionDataTable();
            clsDepartment objDepartment = new clsDepartment();
            dstDepartment.tblDepartmentDataTable dtDepartment = new dstDepartment.tblDepartmentDataTable();
            clsLocation objLocation = new clsLocation();
            dstLocation.tblLocationDataTable dtLocation = new dstLocation.tblLocationDataTable();
            clsLUTitle objLUTitle = new clsLUTitle();
            dstLUTitle.tblLUTitleDataTable dtLUTitle = new dstLUTitle.tblLUTitleDataTable();
            clsLUNICode objLUNICode = new clsLUNICode();
            dstLUNICode.tblLUNICodeDataTable dtLUNICode = new dstLUNICode.tblLUNICodeDataTable();
            clsLUPayrollStatus objLUPayrollStatus = new clsLUPayrollStatus();
            dstLUPayrollStatus.tblLUPayrollStatusDataTable dtLUPayrollStatus = new dstLUPayrollStatus.tblLUPayrollStatusDataTable();
            clsLUPaymentMethod objLUPaymentMethod = new clsLUPaymentMethod();
            dstLUPaymentMethod.tblLUPaymentMethodDataTable dtLUPaymentMethod = new dstLUPaymentMethod.tblLUPaymentMethodDataTable();
            clsLUVPDBName objLUVPDBName = new clsLUVPDBName();
            dstLUVPDBName.tblLUVPDBNameDataTable dtLUVPDBName = new dstLUVPDBName.tblLUVPDBNameDataTable();
            int intPKLUBank = 0;
            int intFKCompany = 0;
            int intFKBankAccount = 0;
            int intFKDivision = 0;
            int intFKDepartment = 0;
            int intFKLocation = 0;
            int intFKLUTitle = 0;
            int intFKLUNICode = 0;
            int intFKLUPayrollStatus = 0;
            int intFKLUPaymentMethod = 0;
            int intFKLUVPDBName = 0;
            int intFKLUPayFrequency = 0;
            int intFKLUPensionSchemeType = 0;
            int intFKAEGroup = 0;
            int intFKPaymentSource = 0;

            try
            {
                // lngFKCompany must already be set by the caller. Each InsertNoneRow call below
                // uses this company, and the value is written back unchanged at the end.
                intFKCompany = rdrEmployee.lngFKCompany;

                // The bank lookup must come before the account row is built, because the new
                // account stores the key found for the name "(None)".
                blnRetVal = objLUBank.GetPKFromBankName(ref dtLUBank, "(None)", ref intPKLUBank);

                // A new bank account row with an empty name is saved on every call, so each call
                // adds one more account row. SaveRow's return value is not kept, and the employee
                // gets whatever key the save wrote into intFKBankAccount, which starts at 0.
                drBankAccount = (dstBankAccount.tblBankAccountRow)dtBankAccount.NewRow();
                drBankAccount.lngFKLUBank = intPKLUBank;
                drBankAccount.strBankAccountName = "";
                objBankAccount.SaveRow(drBankAccount, ref intFKBankAccount, ref lsBLLMessage);

                // Division, department and location are handled in turn with the company key. Each
                // hands back a key through its ref argument, and their messages collect in the
                // local list, which is dropped when the method ends.
                blnRetVal = objDivision.InsertNoneRow(rdrEmployee.lngFKCompany, ref intFKDivision, ref lsBLLMessage);

                blnRetVal = objDepartment.InsertNoneRow(rdrEmployee.lngFKCompany, ref intFKDepartment, ref lsBLLMessage);

                blnRetVal = objLocation.InsertNoneRow(rdrEmployee.lngFKCompany, ref intFKLocation, ref lsBLLMessage);

                // Default title, NI category, payroll status and payment method are chosen by
                // fixed names passed to the lookup classes. Each key arrives through its ref
                // argument and starts at 0.
                blnRetVal = objLUTitle.GetPKFromTitleName(ref dtLUTitle, "Mr", ref intFKLUTitle);

                blnRetVal = objLUNICode.GetPKFromNICodeName(ref dtLUNICode, "A", ref intFKLUNICode);

                blnRetVal = objLUPayrollStatus.GetPKFromPayrollStatusName(ref dtLUPayrollStatus, "Active", ref intFKLUPayrollStatus);

                blnRetVal = objLUPaymentMethod.GetPKFromPaymentMethodName(ref dtLUPaymentMethod, "Cash", ref intFKLUPaymentMethod);

                blnRetVal = objLUPaymentMethod.GetPKFromPaymentMethodName(ref dtLUPaymentMethod, "Cash", ref intFKLUPaymentMethod);

                // The company row supplies the pay frequency. GetCompanyRow's result decides both
                // whether dtCompany[0] is read and what the method returns.
                blnRetVal = objCompany.GetCompanyRow(intFKCompany, ref dtCompany);

                if (blnRetVal)
                {
                    drCompany = dtCompany[0];
                    intFKLUPayFrequency = drCompany.lngFKLUPayFrequency;
                }

                rdrEmployee.lngFKCompany = intFKCompany;
                rdrEmployee.lngFKBankAccount = intFKBankAccount;
                rdrEmployee.lngFKDivision = intFKDivision;
                rdrEmployee.lngFKDepartment = intFKDepartment;
                rdrEmployee.lngFKLocation = intFKLocation;
                rdrEmployee.lngFKLUTitle = intFKLUTitle;
                rdrEmployee.lngFKLUNICode = intFKLUNICode;
                rdrEmployee.lngFKLUPayrollStatus = intFKLUPayrollStatus;
                rdrEmployee.lngFKLUPaymentMethod = intFKLUPaymentMethod;
                // VPDB name, pension scheme type, auto-enrolment group and payment source are
                // never assigned above, so these four keys are written as 0. Pay frequency is also
                // 0 when the company row was not found.
                rdrEmployee.lngFKLUVPDBName = intFKLUVPDBName;
                rdrEmployee.lngFKLUPayFrequency = intFKLUPayFrequency;
                rdrEmployee.lngFKLUPensionSchemeType = intFKLUPensionSchemeType;
                rdrEmployee.lngFKAEGroup = intFKAEGroup;
                rdrEmployee.lngFKPaymentSource = intFKPaymentSource;
            }
            catch (SqlException)
            {
                blnRetVal = false;
                throw;
            }
            catch (Exception)
            {
                blnRetVal = false;
                throw;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Decides which auto-enrolment postponement applies to an employee and writes it to
        /// renmAutoEnrolPostponementType. The flag it returns never changes from true, so the enum
        /// is the real result. With a history row the stored employee dates decide; with none, the
        /// company's settings decide. Several paths assign nothing, so callers should set the enum
        /// before the call.
        /// </summary>
        public bool GetPostponementType(dstEmployee.tblEmployeeRow vdrEmployee,
            ref DraleRix.Pensions.Enums.AutoEnrolmentPostponementType renmAutoEnrolPostponementType)
        {
            bool blnRetVal = true;
            clsAutoEnrolHistory objAutoEnrolHistory = new clsAutoEnrolHistory();
            dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable
                dtAutoEnrolHistory = new dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable();
            // The new detached row is passed by reference so the history lookup can hand back the
            // employee's newest row in it.
            dstAutoEnrolHistory.tblAutoEnrolHistoryRow
                drAutoEnrolHistory = (dstAutoEnrolHistory.tblAutoEnrolHistoryRow)dtAutoEnrolHistory.NewRow();

            clsCompany objCompany = new clsCompany();
            dstCompany.tblCompanyDataTable dtCompany = new dstCompany.tblCompanyDataTable();

            // The newest auto-enrolment history row decides the branch. If that row is any
            // activity other than Postponement, no inner assignment runs and the enum keeps its
            // incoming value.
            if (objAutoEnrolHistory.GetMostRecentAutoEnrolHistoryRowByFKEmployee(vdrEmployee.lngPKEmployee, ref drAutoEnrolHistory))
            {
                if (drAutoEnrolHistory.lngAutoEnrolType == (int)Activities.Postponement)
                {
                    // A worker postponement date after clsDefaultColumnValues.dtm_DEFAULT_VALUE is
                    // tested first, so it outranks an earnings-trigger date when both are set. It
                    // is classed by join date: joining before the company's duty start gives
                    // staging, and on or after gives new-employee. For example, duty start
                    // 01/05/2019 with join 10/03/2019 gives StagingPostponement.
                    if (vdrEmployee.dtmWorkerPostponeDate > clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                    {
                        objCompany.GetCompanyRow(vdrEmployee.lngFKCompany, ref dtCompany);

                        if (dtCompany[0].dtmDutyStart > vdrEmployee.dtmJoinDate)
                        {
                            renmAutoEnrolPostponementType = AutoEnrolmentPostponementType.StagingPostponement;
                        }
                        else
                        {
                            renmAutoEnrolPostponementType = AutoEnrolmentPostponementType.NewEmployeePostponement;
                        }
                    }
                    else if (vdrEmployee.dtmEJPostponementDate > clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                    {
                        // Only when no worker date is set does a stored earnings-trigger date make
                        // the type earnings-triggered. With neither date, the type is None.
                        renmAutoEnrolPostponementType = AutoEnrolmentPostponementType.EarningsTriggerPostponement;
                    }
                    else
                    {
                        renmAutoEnrolPostponementType = AutoEnrolmentPostponementType.None;
                    }
                }
            }
            else
            {
                // Without any history the company settings decide, and only when the company row
                // is found. A missing company leaves the enum unchanged.
                if (objCompany.GetCompanyRow(vdrEmployee.lngFKCompany, ref dtCompany))
                {
                    // A duty start no later than the default marker gives None, whatever the
                    // employee dates.
                    if (dtCompany[0].dtmDutyStart > clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                    {
                        // An earnings-trigger date outranks the join-date test here. It is
                        // honoured only when the company's worker-assessment flag and its
                        // earnings-trigger postponement switch are both on; otherwise the type is
                        // None.
                        if (vdrEmployee.dtmEJPostponementDate > clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                        {
                            if (dtCompany[0].blnAllowTalmevikToAssessWorkers && dtCompany[0].blnEnableEJPostponement)
                            {
                                renmAutoEnrolPostponementType = AutoEnrolmentPostponementType.EarningsTriggerPostponement;
                            }
                            else
                            {
                                renmAutoEnrolPostponementType = AutoEnrolmentPostponementType.None;
                            }
                        }
                        else
                        {
                            // Otherwise the join date is compared with duty start, as in the
                            // history branch. Each outcome also needs the worker-assessment flag
                            // plus its own switch: postpone-on-staging for earlier joiners,
                            // postpone-new-employees for the rest. For example, join 01/06/2019,
                            // duty start 01/05/2019 and both flags on give
                            // NewEmployeePostponement.
                            if (dtCompany[0].dtmDutyStart > vdrEmployee.dtmJoinDate)
                            {
                                if (dtCompany[0].blnAllowTalmevikToAssessWorkers && dtCompany[0].blnPostponeAssessonStaging)
                                {
                                    renmAutoEnrolPostponementType = AutoEnrolmentPostponementType.StagingPostponement;
                                }
                                else
                                {
                                    renmAutoEnrolPostponementType = AutoEnrolmentPostponementType.None;
                                }
                            }
                            else
                            {
                                if (dtCompany[0].blnAllowTalmevikToAssessWorkers && dtCompany[0].blnPostponeNewEmployees)
                                {
                                    renmAutoEnrolPostponementType = AutoEnrolmentPostponementType.NewEmployeePostponement;
                                }
                                else
                                {
                                    renmAutoEnrolPostponementType = AutoEnrolmentPostponementType.None;
                                }
                            }
                        }
                    }
                    else
                    {
                        renmAutoEnrolPostponementType = AutoEnrolmentPostponementType.None;
                    }
                }
            }

            return blnRetVal;
        }

        /// <summary>
        /// Computes the end of the staging postponement for one pay frequency. It uses either the
        /// company's own chosen date, or the end of the first pay or tax period that reaches the
        /// duty start plus the company's postponement length for that frequency. The result goes to
        /// rdtmPostponementEndDate, and the returned flag is the result of the last period lookup
        /// that ran.
        /// </summary>
        public bool GetDerivedStagingPostponementEndDate(PayFrequency venmPayFrequency,
            dstCompany.tblCompanyDataTable vdtCompany, ref DateTime rdtmPostponementEndDate)
        {
            bool blnRetVal = true;

            // Set when the period number came from a seeded 6 April date rather than from the duty
            // start itself. That period end is then rolled forward to the duty start.
            bool blnTaxYearEndOrPost = false;
            int intTaxYr = 1;
            DateTime dtmTaxPeriodEndDate = new DateTime();
            DateTime dtmPayPeriodEndDate = new DateTime();
            DateTime dtmPayPeriodStartDate = new DateTime();
            DateTime dtmSeedDate;
            int intPayFrequencyEnum = 0;
            string strPayFrequencyDesc = "";

            clsLUPayFrequency objLookupPayFrequency = new clsLUPayFrequency();
            clsPay objPay = new clsPay();

            try
            {
                // When the company defines its own staging postponement, its stored delay date is
                // returned as is and none of the period arithmetic runs.
                if (vdtCompany[0].blnDefineOwnPostponementOnStaging)
                {
                    rdtmPostponementEndDate = vdtCompany[0].dtmDelayAssessmentDate;
                }
                else
                {
                    // Three cases pick the date whose period is looked up. A duty start after
                    // clsConstTaxYear's year end uses 6 April of the end year. A duty start on or
                    // after the year start uses the duty start itself. An earlier duty start uses
                    // a 6 April seed. The two seeded cases set blnTaxYearEndOrPost.
                    if (vdtCompany[0].dtmDutyStart > clsConstTaxYear.dtmTaxYearEnd)
                    {
                        blnTaxYearEndOrPost = true;
                        dtmSeedDate = new DateTime(clsConstTaxYear.dtmTaxYearEnd.Year, 4, 6);

                        // GetTaxWMFromPayslipDate writes into intTaxYr the value that the period
                        // lookups below take as their period argument.
                        blnRetVal = objPay.GetTaxWMFromPayslipDate(dtmSeedDate, venmPayFrequency, ref intTaxYr);
                    }
                    else if (vdtCompany[0].dtmDutyStart.CompareTo(clsConstTaxYear.dtmTaxYearStart) >= 0)
                    {
                        blnRetVal = objPay.GetTaxWMFromPayslipDate(vdtCompany[0].dtmDutyStart, venmPayFrequency, ref intTaxYr);
                    }
                    else
                    {
                        blnTaxYearEndOrPost = true;

                        // The month test holds for January to April, since any month up to April
                        // is also before June. Those duty starts seed from 6 April of the year
                        // before the tax year end's year, and later months seed from 6 April of
                        // that year. For example, with a tax year ending in 2020, a March duty
                        // start seeds 06/04/2019 and an October one seeds 06/04/2020.
                        if (vdtCompany[0].dtmDutyStart.Month <= (int)DraleRix.Generic.Enums.Month.April &&
                            vdtCompany[0].dtmDutyStart.Month < (int)DraleRix.Generic.Enums.Month.June)
                        {
                            dtmSeedDate = new DateTime(clsConstTaxYear.dtmTaxYearEnd.Year - 1, 4, 6);
                        }
                        else
                        {
                            dtmSeedDate = new DateTime(clsConstTaxYear.dtmTaxYearEnd.Year, 4, 6);
                        }

                        blnRetVal = objPay.GetTaxWMFromPayslipDate(dtmSeedDate, venmPayFrequency, ref intTaxYr);
                    }

                    // The frequency enum is turned into its lookup key and then into its
                    // description text, because the period lookups below take the description
                    // rather than the enum.
                    objLookupPayFrequency.GetPKFromEnum(ref intPayFrequencyEnum, venmPayFrequency);
                    objLookupPayFrequency.GetDescriptionFromPK(ref strPayFrequencyDesc, intPayFrequencyEnum);

                    // How the period end is found depends on the company. Alignment to tax periods
                    // uses the tax-period calendar. Otherwise the PRP type picks a company-keyed
                    // payday or pay-period-end lookup. If lngenmPayPeriodPRPType matches neither
                    // value, dtmTaxPeriodEndDate keeps its initial 01/01/0001.
                    if (vdtCompany[0].blnPRPalignedToTaxperiod)
                    {
                        blnRetVal = objPay.GetStartAndEndOfTaxPeriod(intTaxYr, strPayFrequencyDesc,
                            ref dtmPayPeriodStartDate, ref dtmTaxPeriodEndDate);

                        // Rolls forward only seeded periods, and only after a successful lookup. A
                        // period found from the duty start itself needs no move.
                        if (blnTaxYearEndOrPost & blnRetVal)
                        {
                            dtmTaxPeriodEndDate = GetFirstOtherTaxYearDateAfterDutyStart(vdtCompany, dtmTaxPeriodEndDate,
                                venmPayFrequency, vdtCompany[0].dtmDutyStart);
                        }
                    }
                    else
                    {
                        if (vdtCompany[0].lngenmPayPeriodPRPType == (int)PayPeriodPRPType.UsePaydayInPayPeriod)
                        {
                            // On the payday route the payslip date for the period is taken as the
                            // period end, and the company key selects whose pay settings apply.
                            blnRetVal = objPay.GetPayslipDateFromPayPeriod(strPayFrequencyDesc, intTaxYr,
                                vdtCompany[0].lngPKCompany, ref dtmTaxPeriodEndDate);

                            if (blnTaxYearEndOrPost & blnRetVal)
                            {
                                dtmTaxPeriodEndDate = GetFirstOtherTaxYearDateAfterDutyStart(vdtCompany, dtmTaxPeriodEndDate,
                                    venmPayFrequency, vdtCompany[0].dtmDutyStart);
                            }
                        }
                        else if (vdtCompany[0].lngenmPayPeriodPRPType == (int)PayPeriodPRPType.UsePayPeriodEndDate)
                        {
                            // Only the second date returned here is kept as the period end.
                            // dtmPayPeriodEndDate is not read after this call.
                            blnRetVal = objPay.GetStartAndEndOfPayPeriod(vdtCompany[0].lngPKCompany, intTaxYr,
                                strPayFrequencyDesc, ref dtmPayPeriodEndDate, ref dtmTaxPeriodEndDate);

                            if (blnTaxYearEndOrPost & blnRetVal)
                            {
                                dtmTaxPeriodEndDate = GetFirstOtherTaxYearDateAfterDutyStart(vdtCompany, dtmTaxPeriodEndDate,
                                    venmPayFrequency, vdtCompany[0].dtmDutyStart);
                            }
                        }
                    }

                    // A period end still before the duty start is pushed on one period, and then
                    // the postponement length is added. Weekly-based frequencies add that many
                    // weeks, and all others add that many months. Weekly example: period end
                    // 12/04/2019 with duty start 15/04/2019 becomes 19/04/2019, and
                    // lngWeeklyPostponement 3 adds 21 days for 10/05/2019.
                    switch (venmPayFrequency)
                    {
                        case PayFrequency.TwoWeekly:

                            // Two-weekly example: an end of 26/04/2019 before a duty start of
                            // 01/05/2019 moves to 10/05/2019, and lngTwoWeeklyPostponement 2 then
                            // adds 14 days for 24/05/2019.
                            if (dtmTaxPeriodEndDate < vdtCompany[0].dtmDutyStart)
                            {
                                dtmTaxPeriodEndDate = dtmTaxPeriodEndDate.AddDays(14);
                            }

                            rdtmPostponementEndDate = dtmTaxPeriodEndDate.AddDays(
                                vdtCompany[0].lngTwoWeeklyPostponement * 7);

                            break;
                        // Four-weekly postponements are still counted in weeks, so
                        // lngFourWeeklyPostponement 8 adds 56 days, not eight four-week periods.
                        case PayFrequency.FourWeekly:

                            if (dtmTaxPeriodEndDate < vdtCompany[0].dtmDutyStart)
                            {
                                dtmTaxPeriodEndDate = dtmTaxPeriodEndDate.AddDays(28);
                            }

                            rdtmPostponementEndDate = dtmTaxPeriodEndDate.AddDays(
                                vdtCompany[0].lngFourWeeklyPostponement * 7);

                            break;
                        case PayFrequency.Weekly:

                            if (dtmTaxPeriodEndDate < vdtCompany[0].dtmDutyStart)
                            {
                                dtmTaxPeriodEndDate = dtmTaxPeriodEndDate.AddDays(7);
                            }

                            rdtmPostponementEndDate = dtmTaxPeriodEndDate.AddDays(
                                vdtCompany[0].lngWeeklyPostponement * 7);

                            break;
                        // Every frequency not listed, monthly included, moves by calendar months.
                        // AddMonths clamps to the last valid day, so 31/01/2020 plus one month is
                        // 29/02/2020.
                        default:

                            if (dtmTaxPeriodEndDate < vdtCompany[0].dtmDutyStart)
                            {
                                dtmTaxPeriodEndDate = dtmTaxPeriodEndDate.AddMonths(1);
                            }

                            rdtmPostponementEndDate = dtmTaxPeriodEndDate.AddMonths(
                                vdtCompany[0].lngMonthlyPostponement);

                            break;
                    }
                }
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Same derivation as the staging version, with the join date in place of the duty start
        /// and the NewEmp postponement lengths. There is no company-defined override date on this
        /// path.
        /// </summary>
        public bool GetDerivedNewEmployeePostponementEndDate(PayFrequency venmPayFrequency,
            dstCompany.tblCompanyDataTable vdtCompany, DateTime vdtmJoinDate, ref DateTime rdtmPostponementEndDate)
        {
            bool blnRetVal = true;

            bool blnTaxYearEndOrPost = false;
            int intTaxYr = 1;
            DateTime dtmTaxPeriodEndDate = new DateTime();
            DateTime dtmPayPeriodEndDate = new DateTime();
            DateTime dtmPayPeriodStartDate = new DateTime();
            DateTime dtmSeedDate;
            int intPayFrequencyEnum = 0;
            string strPayFrequencyDesc = "";

            clsLUPayFrequency objLookupPayFrequency = new clsLUPayFrequency();
            clsPay objPay = new clsPay();

            try
            {
                // The same three seed cases as the staging version, chosen from the join date
                // instead of the duty start.
                if (vdtmJoinDate > clsConstTaxYear.dtmTaxYearEnd)
                {
                    blnTaxYearEndOrPost = true;
                    dtmSeedDate = new DateTime(clsConstTaxYear.dtmTaxYearEnd.Year, 4, 6);

                    blnRetVal = objPay.GetTaxWMFromPayslipDate(dtmSeedDate, venmPayFrequency, ref intTaxYr);
                }
                else if (vdtmJoinDate.CompareTo(clsConstTaxYear.dtmTaxYearStart) >= 0)
                {
                    //true tax year or after tax year start
                    blnRetVal = objPay.GetTaxWMFromPayslipDate(vdtmJoinDate, venmPayFrequency, ref intTaxYr);
                }
                else
                {
                    blnTaxYearEndOrPost = true;

                    if (vdtmJoinDate.Month <= (int)DraleRix.Generic.Enums.Month.April &&
                        vdtmJoinDate.Month < (int)DraleRix.Generic.Enums.Month.June)
                    {
                        dtmSeedDate = new DateTime(clsConstTaxYear.dtmTaxYearEnd.Year - 1, 4, 6);
                    }
                    else
                    {
                        dtmSeedDate = new DateTime(clsConstTaxYear.dtmTaxYearEnd.Year, 4, 6);
                    }

                    blnRetVal = objPay.GetTaxWMFromPayslipDate(dtmSeedDate, venmPayFrequency, ref intTaxYr);
                }

                objLookupPayFrequency.GetPKFromEnum(ref intPayFrequencyEnum, venmPayFrequency);
                objLookupPayFrequency.GetDescriptionFromPK(ref strPayFrequencyDesc, intPayFrequencyEnum);

                if (vdtCompany[0].blnPRPalignedToTaxperiod)
                {
                    blnRetVal = objPay.GetStartAndEndOfTaxPeriod(intTaxYr, strPayFrequencyDesc, ref dtmPayPeriodStartDate, ref dtmTaxPeriodEndDate);

                    if (blnTaxYearEndOrPost & blnRetVal)
                    {
                        // vdtmJoinDate is passed as the period start, but only the monthly branch
                        // of GetFirstOtherTaxYearDateAfterDutyStart reads it. Weekly-based
                        // frequencies are rolled to the company duty start inside
                        // DeriveFutureWeeklyPostponementEndDate.
                        dtmTaxPeriodEndDate = GetFirstOtherTaxYearDateAfterDutyStart(vdtCompany, dtmTaxPeriodEndDate,
                            venmPayFrequency, vdtmJoinDate);
                    }
                }
                else
                {
                    if (vdtCompany[0].lngenmPayPeriodPRPType == (int)PayPeriodPRPType.UsePaydayInPayPeriod)
                    {
                        blnRetVal = objPay.GetPayslipDateFromPayPeriod(strPayFrequencyDesc, intTaxYr, vdtCompany[0].lngPKCompany, ref dtmTaxPeriodEndDate);

                        if (blnTaxYearEndOrPost & blnRetVal)
                        {
                            dtmTaxPeriodEndDate = GetFirstOtherTaxYearDateAfterDutyStart(vdtCompany, dtmTaxPeriodEndDate,
                                venmPayFrequency, vdtmJoinDate);
                        }
                    }
                    else if (vdtCompany[0].lngenmPayPeriodPRPType == (int)PayPeriodPRPType.UsePayPeriodEndDate)
                    {
                        blnRetVal = objPay.GetStartAndEndOfPayPeriod(vdtCompany[0].lngPKCompany, intTaxYr, 
                            strPayFrequencyDesc, ref dtmPayPeriodEndDate, ref dtmTaxPeriodEndDate);

                        if (blnTaxYearEndOrPost & blnRetVal)
                        {
                            dtmTaxPeriodEndDate = GetFirstOtherTaxYearDateAfterDutyStart(vdtCompany, dtmTaxPeriodEndDate,
                                venmPayFrequency, vdtmJoinDate);
                        }
                    }
                }

                switch (venmPayFrequency)
                {
                    case PayFrequency.TwoWeekly:

                        // The one-period push compares with the join date: a two-weekly end of
                        // 05/07/2019 for a join on 10/07/2019 becomes 19/07/2019 before the weeks
                        // are added.
                        if (dtmTaxPeriodEndDate < vdtmJoinDate)
                        {
                            dtmTaxPeriodEndDate = dtmTaxPeriodEndDate.AddDays(14);
                        }

                        rdtmPostponementEndDate = dtmTaxPeriodEndDate.AddDays(
                            vdtCompany[0].lngTwoWeeklyPostponementNewEmp * 7);

                        break;
                    case PayFrequency.FourWeekly:

                        if (dtmTaxPeriodEndDate < vdtmJoinDate)
                        {
                            dtmTaxPeriodEndDate = dtmTaxPeriodEndDate.AddDays(28);
                        }

                        rdtmPostponementEndDate = dtmTaxPeriodEndDate.AddDays(
                            vdtCompany[0].lngFourWeeklyPostponementNewEmp * 7);

                        break;
                    case PayFrequency.Weekly:

                        if (dtmTaxPeriodEndDate < vdtmJoinDate)
                        {
                            dtmTaxPeriodEndDate = dtmTaxPeriodEndDate.AddDays(7);
                        }

                        rdtmPostponementEndDate = dtmTaxPeriodEndDate.AddDays(
                            vdtCompany[0].lngWeeklyPostponementNewEmp * 7);

                        break;
                    default:

                        // Monthly example: period end 30/06/2019 with a join date of 10/07/2019
                        // becomes 30/07/2019, and lngMonthlyPostponementNewEmp 3 then gives
                        // 30/10/2019.
                        if (dtmTaxPeriodEndDate < vdtmJoinDate)
                        {
                            dtmTaxPeriodEndDate = dtmTaxPeriodEndDate.AddMonths(1);
                        }

                        rdtmPostponementEndDate = dtmTaxPeriodEndDate.AddMonths(
                            vdtCompany[0].lngMonthlyPostponementNewEmp);

                        break;
                }
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Moves a seeded period end to the first date on the same cycle that falls on or after a
        /// start date. Weekly, two-weekly and four-weekly cycles step from the seed in 7, 14 or 28
        /// days toward the company duty start. Any other frequency steps in whole months toward
        /// vdtmPostponementPeriodStart.
        /// </summary>
        private DateTime GetFirstOtherTaxYearDateAfterDutyStart(dstCompany.tblCompanyDataTable vdtCompany,
            DateTime vdtmSeed, PayFrequency venmPayFrequency, DateTime vdtmPostponementPeriodStart)
        {
            DateTime dtmDateAfterDutyStart = new DateTime();

            int intPeriodIncrement = 0;

            DraleRix.Generic.clsDate objDate = new DraleRix.Generic.clsDate();
                        
            try
            {
                switch (venmPayFrequency)
                {
                    case PayFrequency.TwoWeekly:

                        dtmDateAfterDutyStart = DeriveFutureWeeklyPostponementEndDate(vdtmSeed, vdtCompany, 14);

                        break;
                    case PayFrequency.FourWeekly:

                        dtmDateAfterDutyStart = DeriveFutureWeeklyPostponementEndDate(vdtmSeed, vdtCompany, 28);

                        break;
                    case PayFrequency.Weekly:

                        dtmDateAfterDutyStart = DeriveFutureWeeklyPostponementEndDate(vdtmSeed, vdtCompany, 7);

                        break;
                    default:

                        // The month difference between seed and start is added first, then one
                        // more month if the result still falls short. Example: seed 30/04/2019
                        // with start 15/07/2019 gives 3 months, 30/07/2019. With start 31/07/2019,
                        // 30/07/2019 is too early, so one more month gives 30/08/2019.
                        intPeriodIncrement = ((vdtmPostponementPeriodStart.Year - vdtmSeed.Year) * 12)
                                            + (vdtmPostponementPeriodStart.Month - vdtmSeed.Month);

                        dtmDateAfterDutyStart = vdtmSeed.AddMonths(intPeriodIncrement);

                        if (dtmDateAfterDutyStart < vdtmPostponementPeriodStart)
                        {
                            dtmDateAfterDutyStart = dtmDateAfterDutyStart.AddMonths(1);
                        }

                        break;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
            
            return dtmDateAfterDutyStart;
        }

        /// <summary>
        /// Steps a seed date forward in whole increments of vintIncrement days to the first date on
        /// or after the company's duty start. Example with 7: seed 12/04/2019 and duty start
        /// 01/05/2019 are 19 days apart, 19 / 7 gives 2 steps to 26/04/2019, which is still before
        /// the duty start, so one more step gives 03/05/2019.
        /// </summary>
        private DateTime DeriveFutureWeeklyPostponementEndDate(DateTime vdtmSeed, dstCompany.tblCompanyDataTable vdtCompany, int vintIncrement)
        {
            DateTime rdtRetVal = new DateTime();

            int intPeriodIncrement = 0;

            try
            {
                // TimeSpan.Days drops any part day and the integer division truncates, which is
                // why the check below may need one extra step.
                intPeriodIncrement = (vdtCompany[0].dtmDutyStart - vdtmSeed).Days / vintIncrement;

                rdtRetVal = vdtmSeed.AddDays(intPeriodIncrement * vintIncrement);

                if (rdtRetVal < vdtCompany[0].dtmDutyStart)
                {
                    rdtRetVal = rdtRetVal.AddDays(vintIncrement);
                }
            }
            catch(Exception ex)
            {
                throw ex;
            }

            return rdtRetVal;
        }

        /// <summary>
        /// Gives the first day of a postponement of the given type: the company duty start for
        /// staging, the join date for new employees, and the newest Postponement history row's date
        /// for earnings-triggered. For None, or any other type, the date keeps its incoming value
        /// and true is returned.
        /// </summary>
        public bool GetPostponementStartDate(dstEmployee.tblEmployeeRow vdrEmployee,
            AutoEnrolmentPostponementType venmPostponementType, ref DateTime rdtmStartOfPostponementPeriod)
        {
            bool blnRetVal = true;

            clsAutoEnrolHistory objAutoEnrolHistory = new clsAutoEnrolHistory();
            dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable dtAutoEnrolHistory = new dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable();

            try
            {
                if (venmPostponementType == AutoEnrolmentPostponementType.StagingPostponement)
                {
                    blnRetVal = GetStagingDate(vdrEmployee.lngFKCompany, ref rdtmStartOfPostponementPeriod);
                }
                else if (venmPostponementType == AutoEnrolmentPostponementType.NewEmployeePostponement)
                {
                    rdtmStartOfPostponementPeriod = vdrEmployee.dtmJoinDate;
                }
                else if (venmPostponementType == AutoEnrolmentPostponementType.EarningsTriggerPostponement)
                {
                    // The newest history row of the Postponement activity supplies the
                    // earnings-trigger start, through dtAutoEnrolHistory[0].
                    blnRetVal = objAutoEnrolHistory.GetMostRecentAutoEnrolHistoryRowByFKEmployeeAndType(vdrEmployee.lngPKEmployee,
                        ref dtAutoEnrolHistory, Activities.Postponement);

                    // An employee with no postponement history row has no start date: it is
                    // left as passed and false is returned.
                    if (blnRetVal)
                    {
                        rdtmStartOfPostponementPeriod = dtAutoEnrolHistory[0].dtmTypeDate;
                    }
                }
            }
            catch (SqlException SQLex)
            {
                blnRetVal = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }
            return blnRetVal;
        }

        /// <summary>
        /// Reads the company's duty start as the staging date. GetCompanyRow's flag becomes the
        /// return value, but dtCompany[0] is read before that flag is looked at, so a company with
        /// no row ends in an exception rather than a false return.
        /// </summary>
        private bool GetStagingDate(int vintPKCompany, ref DateTime rdtmStagingDate)
        {
            bool blnRetVal = true;
            dstCompany.tblCompanyDataTable dtCompany = new dstCompany.tblCompanyDataTable();
            dstCompany.tblCompanyRow drCompany = (dstCompany.tblCompanyRow)dtCompany.NewRow();
            clsCompany objCompany = new clsCompany();

            try
            {
                blnRetVal = objCompany.GetCompanyRow(vintPKCompany, ref dtCompany);
                drCompany = dtCompany[0];

                rdtmStagingDate = drCompany.dtmDutyStart;
            }
            catch (SqlException SQLex)
            {
                blnRetVal = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }
            return blnRetVal;
        }

        /// <summary>
        /// Looks up one company's employees by NI number string. The select's own result is not
        /// captured, so true comes back whether or not anything matched, and callers must test
        /// rdtEmployee's row count.
        /// </summary>
        public bool GetRowsByNINumber(int vlngPKCompany, string vstrNINumber, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
        {
            bool blnFound = true;
            clsDALEmployee objDALEmployee = new clsDALEmployee();
            dstEmployee.tblEmployeeDataTable dtEmployee = new dstEmployee.tblEmployeeDataTable();
            try
            {
                objDALEmployee.SelectByNINumber(vlngPKCompany, vstrNINumber, ref rdtEmployee);
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnFound;
        }

        /// <summary>
        /// Active here means what the data layer's not-deceased and not-left select returns; no
        /// status check is made at this layer. Unlike most wrappers here, it rethrows with a bare
        /// throw.
        /// </summary>
        public bool GetRowsByFKCompanyFilterActiveEmployees(int vintFK, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
        {
            bool blnFound = true;
            clsDALEmployee objDALEmployee = new clsDALEmployee();
            try
            {
                blnFound = objDALEmployee.SelectByFKCompanyFilterNotDeceasedAndNotLeft(vintFK, ref rdtEmployee);
            }
            catch (SqlException)
            {
                blnFound = false;
                throw;
            }
            catch (Exception)
            {
                blnFound = false;
                throw;
            }
            return blnFound;
        }

        /// <summary>
        /// Passes a company key and a month count to the data layer's
        /// UpdateMonthlyEJPostponementDate. The number of rows it reports comes back through
        /// rintRecordsUpdated.
        /// </summary>
        public bool ExecuteUpdateMonthlyEJPostponementDate(int vlngFKCompany, int vintMonthsToAdd, ref int rintRecordsUpdated)
        {
            bool blnRetVal = true;
            clsDALEmployee objDALEmployee = new clsDALEmployee();
            try
            {
                blnRetVal = objDALEmployee.UpdateMonthlyEJPostponementDate(vlngFKCompany, vintMonthsToAdd, ref rintRecordsUpdated);
            }
            catch (SqlException)
            {
                blnRetVal = false;
                throw;
            }
            catch (Exception)
            {
                blnRetVal = false;
                throw;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Weekly counterpart that also passes a pay-frequency key and a count of weeks. The
        /// updated-row count again returns through rintRecordsUpdated.
        /// </summary>
        public bool ExecuteUpdateWeeklyEJPostponementDate(int vlngFKCompany, int vlngFKLUPayFrequency, 
            int vintWeeksToAdd, ref int rintRecordsUpdated)
        {
            bool blnRetVal = true;
            clsDALEmployee objDALEmployee = new clsDALEmployee();
            try
            {
                blnRetVal = objDALEmployee.UpdateWeeklyEJPostponementDate(vlngFKCompany, vlngFKLUPayFrequency, 
                    vintWeeksToAdd, ref rintRecordsUpdated);
            }
            catch (SqlException)
            {
                blnRetVal = false;
                throw;
            }
            catch (Exception)
            {
                blnRetVal = false;
                throw;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Annualises pay. Salaried employees use dblSalary and hourly ones use dblPayRate ×
        /// dblStdHours; weekly-based frequencies multiply by 52, and any other frequency returns
        /// the figure unmultiplied. Examples: salaried weekly 500 gives 26,000. Hourly 12.50 for
        /// 37.5 hours weekly gives 24,375. The same hourly figures on a monthly frequency give
        /// 468.75.
        /// </summary>
        public double GetDerivedAnnualSalary(dstEmployee.tblEmployeeRow vdrEmployee)
        {
            double rdblRetVal = 0.0;

            if (IsEmployeeSalaried(vdrEmployee))
            {
                // IsEmployeePaidInXWeekIncrements loads the whole pay-frequency lookup on every
                // call, so each salary figure costs one full lookup load.
                if (IsEmployeePaidInXWeekIncrements(vdrEmployee))
                {
                    rdblRetVal = vdrEmployee.dblSalary * 52.0;
                }
                else
                {
                    rdblRetVal = vdrEmployee.dblSalary;
                }
            }
            else
            {
                if (IsEmployeePaidInXWeekIncrements(vdrEmployee))
                {
                    rdblRetVal = (vdrEmployee.dblPayRate * vdrEmployee.dblStdHours * 52.0);
                }
                else
                {
                    rdblRetVal = vdrEmployee.dblPayRate * vdrEmployee.dblStdHours;
                }
            }

            return rdblRetVal;
        }

        /// <summary>
        /// Column-value form for callers without a row. vintLUPayFrequency must be a key present in
        /// the pay-frequency lookup, because the weekly test reads the matching row's text.
        /// </summary>
        public double GetDerivedAnnualSalary(bool vblnSalaried, double vdblSalary, double vdblPayRate, double vdblStdHours, int vintLUPayFrequency)
        {
            double rdblRetVal = 0.0;

            if (vblnSalaried)
            {
                if (IsEmployeePaidInXWeekIncrements(vintLUPayFrequency))
                {
                    rdblRetVal = vdblSalary * 52.0;
                }
                else
                {
                    rdblRetVal = vdblSalary;
                }
            }
            else
            {
                if (IsEmployeePaidInXWeekIncrements(vintLUPayFrequency))
                {
                    rdblRetVal = (vdblPayRate * vdblStdHours * 52.0);
                }
                else
                {
                    rdblRetVal = vdblPayRate * vdblStdHours;
                }
            }

            return rdblRetVal;
        }

        /// <summary>
        /// Returns the stored postponement end, with the worker date taking priority over the
        /// earnings-trigger date. With neither set, 01/01/1800 is returned; that string parses the
        /// same in day-first and month-first cultures because day and month are both 01.
        /// </summary>
        public DateTime GetPostponementEndDate(dstEmployee.tblEmployeeRow vdrEmployee)
        {
            if (vdrEmployee.dtmWorkerPostponeDate > clsDefaultColumnValues.dtm_DEFAULT_VALUE)
            {
                return vdrEmployee.dtmWorkerPostponeDate;
            }
            else if (vdrEmployee.dtmEJPostponementDate > clsDefaultColumnValues.dtm_DEFAULT_VALUE)
            {
                return vdrEmployee.dtmEJPostponementDate;
            }
            else
            {
                return Convert.ToDateTime("01/01/1800");
            }
        }

        /// <summary>
        /// The deferral date is the day after the postponement end, with the same priority, so a
        /// worker date of 31/05/2019 gives 01/06/2019. blnNoPostponement wins over both dates and
        /// returns the default column value. With neither date set, 01/01/1800 is returned with no
        /// day added.
        /// </summary>
        public DateTime GetDeferralDate(dstEmployee.tblEmployeeRow vdrEmployee)
        {
            if (vdrEmployee.blnNoPostponement)
            {
                return clsDefaultColumnValues.dtm_DEFAULT_VALUE;
            }
            else
            {
                if (vdrEmployee.dtmWorkerPostponeDate > clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                {
                    return vdrEmployee.dtmWorkerPostponeDate.AddDays(1);
                }
                else if (vdrEmployee.dtmEJPostponementDate > clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                {
                    return vdrEmployee.dtmEJPostponementDate.AddDays(1);
                }
                else
                {
                    return Convert.ToDateTime("01/01/1800");
                }
            }
        }

        /// <summary>
        /// Column-value form with the same rules, for callers holding the three values rather than
        /// a row.
        /// </summary>
        public DateTime GetDeferralDate(DateTime vdtmWorkerPostponeDate, DateTime vdtmEJPostponementDate, bool blnNoPostponement)
        {
            if (blnNoPostponement)
            {
                return clsDefaultColumnValues.dtm_DEFAULT_VALUE;
            }
            else
            {
                if (vdtmWorkerPostponeDate > clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                {
                    return vdtmWorkerPostponeDate.AddDays(1);
                }
                else if (vdtmEJPostponementDate > clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                {
                    return vdtmEJPostponementDate.AddDays(1);
                }
                else
                {
                    return Convert.ToDateTime("01/01/1800");
                }
            }
        }

        /// <summary>
        /// Turns the employee's payroll-status key into its text, or an empty string when the
        /// lookup returns no row. IsEmployeeLeaver and IsEmployeeDead compare against this text.
        /// </summary>
        public string GetEmployeePayrollStatus(dstEmployee.tblEmployeeRow vdrEmployee)
        {
            clsLUPayrollStatus objLUPayrollStatus = new clsLUPayrollStatus();
            dstLUPayrollStatus.tblLUPayrollStatusDataTable
                dtLUPayrollStatus = new dstLUPayrollStatus.tblLUPayrollStatusDataTable();
            string strRetVal = "";

            try
            {

                objLUPayrollStatus.GetLUPayrollStatusRow(vdrEmployee.lngFKLUPayrollStatus, ref dtLUPayrollStatus);

                // An empty lookup maps to an empty string, which matches neither "Left" nor
                // "Deceased" in the checks below.
                if (dtLUPayrollStatus.Rows.Count > 0)
                {
                    strRetVal = dtLUPayrollStatus[0].strPayrollStatus;
                }
                else
                {
                    strRetVal = "";
                }

            }
            catch (Exception ex)
            {
                throw ex;
            }

            return strRetVal;
        }

        /// <summary>
        /// Key-only form. It reads dtLUPayrollStatus[0] without a row-count check, so an unknown
        /// key raises an exception where the row form returns an empty string.
        /// </summary>
        public string GetEmployeePayrollStatus(int vintFKLUPayrollStatus)
        {
            clsLUPayrollStatus objLUPayrollStatus = new clsLUPayrollStatus();
            dstLUPayrollStatus.tblLUPayrollStatusDataTable dtLUPayrollStatus =
                new dstLUPayrollStatus.tblLUPayrollStatusDataTable();
            string strRetVal = "";

            try
            {

                objLUPayrollStatus.GetLUPayrollStatusRow(vintFKLUPayrollStatus, ref dtLUPayrollStatus);
                strRetVal = dtLUPayrollStatus[0].strPayrollStatus;

            }
            catch (Exception ex)
            {
                throw ex;
            }

            return strRetVal;
        }

        /// <summary>
        /// Gives a whole-year pension age. Women born before 06/04/1950 get 60 and men born before
        /// 06/12/1953 get 65. Dates inside a table row get the years up to that row's pension date.
        /// Any other date gets 68.
        /// </summary>
        public int GetRetirementAge(DateTime vdtmDOB, bool vblnFemale)
        {
            int intRetVal = 0;
            int intRow = -1;

            try
            {
                // The table's date strings are read as day/month/year whatever the current culture.
                if (vblnFemale == true)
                {
                    if (vdtmDOB < new DateTime(1950, 4, 6))
                    {
                        intRetVal = 60;
                    }
                    else
                    {
                        // Between 06/04/1950 and the end of the table, the age is the whole years
                        // from birth to the row's pension date. For example, born 06/04/1950 with
                        // pension date 06/05/2010 is 21,945 days, and 21,945 / 365 truncates to
                        // 60.
                        intRow = GetPensionAgeDateRow(astrFEMALE_PENSION_AGE_DATES, vdtmDOB);

                        if (intRow >= 0)
                        {
                            intRetVal = GetYearsBetweenDates(vdtmDOB,
                                DateTime.ParseExact(astrFEMALE_PENSION_AGE_DATES[intRow, 2], "dd/MM/yyyy", CultureInfo.InvariantCulture));
                        }
                        else
                        {
                            intRetVal = 68;
                        }
                    }                    
                }
                else // male
                {
                    DraleRix.Generic.clsDate objDate = new DraleRix.Generic.clsDate();

                    if (vdtmDOB < new DateTime(1953, 12, 6))
                    {
                        intRetVal = 65;
                    }
                    else if (vdtmDOB >= new DateTime(1953, 12, 6) &&
                        vdtmDOB < new DateTime(1968, 4, 5))
                    {
                        // Males from 06/12/1953 up to but not including 05/04/1968 use the table,
                        // but it only reaches 05/10/1954, so later births in that range get 68 as
                        // births after it do. Example: 06/12/1953 to 06/03/2019 is 23,831 days,
                        // which divides down to 65.
                        intRow = GetPensionAgeDateRow(astrMALE_PENSION_AGE_DATES, vdtmDOB);

                        if (intRow >= 0)
                        {
                            intRetVal = GetYearsBetweenDates(vdtmDOB,
                                DateTime.ParseExact(astrMALE_PENSION_AGE_DATES[intRow, 2], "dd/MM/yyyy", CultureInfo.InvariantCulture));
                        }
                        else
                        {
                            intRetVal = 68;
                        }
                    }
                    else
                    {
                        intRetVal = 68;
                    }
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return intRetVal;
        }

        /// <summary>
        /// Linear scan returning the first row whose from and to dates, both inclusive, contain the
        /// birth date, or -1. The to date parses as midnight, so a birth value with a time later
        /// than midnight on a row's last day falls outside that row.
        /// </summary>
        private int GetPensionAgeDateRow(string[,] vastrPensionAgeDates, DateTime vdtmDOB)
        {
            for (int intRow = 0; intRow < vastrPensionAgeDates.GetLength(0); intRow++)
            {
                if (vdtmDOB >= DateTime.ParseExact(vastrPensionAgeDates[intRow, 0], "dd/MM/yyyy", CultureInfo.InvariantCulture) &&
                    vdtmDOB <= DateTime.ParseExact(vastrPensionAgeDates[intRow, 1], "dd/MM/yyyy", CultureInfo.InvariantCulture))
                {
                    return intRow;
                }
            }

            return -1;
        }

        /// <summary>
        /// Whole years as elapsed days divided by 365, truncated. For example, 23,831 days gives
        /// 65, because 65 × 365 = 23,725 and the 106-day remainder is dropped.
        /// </summary>
        private int GetYearsBetweenDates(DateTime vdtmFrom, DateTime vdtmTo)
        {
            return ((vdtmTo - vdtmFrom).Days / 365);
        }

        /// <summary>
        /// Returns forenames and surname by primary key through GetEmployeeRow on a new instance.
        /// On a miss the two ref strings keep their incoming values and false is returned.
        /// </summary>
        public bool GetEmployeeName(int vintPKEmployee, ref string rstrForenames, ref string rstrSurname)
        {
            bool blnRetVal = true;
            clsEmployee objEmployee = new clsEmployee();
            dstEmployee.tblEmployeeDataTable dtEmployee = new dstEmployee.tblEmployeeDataTable();
            try
            {
                if (objEmployee.GetEmployeeRow(vintPKEmployee, ref dtEmployee))
                {
                    dstEmployee.tblEmployeeRow drEmployee = (dstEmployee.tblEmployeeRow)dtEmployee.Rows[0];
                    rstrForenames = drEmployee.strForenames;
                    rstrSurname = drEmployee.strSurname;
                }
                else
                {
                    blnRetVal = false;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Loads the employees linked to one pay key. Like GetRowsByNINumber, it returns true
        /// whatever the select found, so an empty rdtEmployee is the only sign of no match.
        /// </summary>
        public bool GetRowsByPKPay(int vintPKPay, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
        {
            bool blnFound = true;
            clsDALEmployee objDALEmployee = new clsDALEmployee();
            dstEmployee.tblEmployeeDataTable dtEmployee = new dstEmployee.tblEmployeeDataTable();
            try
            {
                objDALEmployee.SelectByPKPay(vintPKPay, ref rdtEmployee);
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnFound;
        }

        /// <summary>
        /// Tells whether pension age has been reached by vdtmPayDate, using the same birth-date
        /// bands as GetRetirementAge. Women born before 06/04/1950 always count as retired. Table
        /// rows compare the pay date with the row's pension date. Births past the tables count as
        /// not retired.
        /// </summary>
        public bool IsEmployeeRetired(DateTime vdtmDOB, DateTime vdtmPayDate, bool vblnFemale)
        {
            bool blnRetired = true;
            int intRow = -1;

            try
            {
                if (vblnFemale == true)
                {
                    if (vdtmDOB < new DateTime(1950, 4, 6))
                    {
                        blnRetired = true;
                    }
                    else
                    {
                        intRow = GetPensionAgeDateRow(astrFEMALE_PENSION_AGE_DATES, vdtmDOB);

                        // Reaching the pension date counts, so a pay date equal to the row's third
                        // column returns true.
                        if (intRow >= 0 &&
                            vdtmPayDate >= DateTime.ParseExact(astrFEMALE_PENSION_AGE_DATES[intRow, 2], "dd/MM/yyyy", CultureInfo.InvariantCulture))
                        {
                            blnRetired = true;
                        }
                        else
                        {
                            blnRetired = false;
                        }
                    }                  
                }
                else // male
                {
                    DraleRix.Generic.clsDate objDate = new DraleRix.Generic.clsDate();

                    // Older males use their 65th birthday, and a pay date on that birthday is
                    // still not retired; only a later date is. A birth date that objDate.IsLeapDay
                    // accepts is first moved on a day, so 29/02/1952 becomes 01/03/1952, its 65th
                    // is 01/03/2017, and 02/03/2017 is the first pay date counted as retired.
                    if (vdtmDOB < new DateTime(1953, 12, 6))
                    {
                        if (objDate.IsLeapDay(vdtmDOB) == true)
                        {
                            vdtmDOB = vdtmDOB.AddDays(1);
                        }

                        if (vdtmPayDate <= vdtmDOB.AddYears(65))
                        {
                            blnRetired = false;
                        }
                        else
                        {
                            blnRetired = true;
                        }
                    }
                    else if (vdtmDOB >= new DateTime(1953, 12, 6) &&
                        vdtmDOB < new DateTime(1968, 4, 5))
                    {
                        intRow = GetPensionAgeDateRow(astrMALE_PENSION_AGE_DATES, vdtmDOB);

                        if (intRow >= 0 &&
                            vdtmPayDate >= DateTime.ParseExact(astrMALE_PENSION_AGE_DATES[intRow, 2], "dd/MM/yyyy", CultureInfo.InvariantCulture))
                        {
                            blnRetired = true;
                        }
                        else
                        {
                            blnRetired = false;
                        }
                    }
                    else
                    {
                        blnRetired = false;
                    }
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnRetired;
        }

        /// <summary>
        /// A leaver is an employee whose status text is exactly "Left". String == is ordinal and
        /// case-sensitive, and a status key with no lookup row gives an empty string and so false.
        /// </summary>
        public bool IsEmployeeLeaver(dstEmployee.tblEmployeeRow vdrEmployee)
        {
            if ("Left" == GetEmployeePayrollStatus(vdrEmployee))
            {
                return true;
            }
            else
            {
                return false;
            }
        }

        /// <summary>
        /// Key form. An unknown key raises an exception from the key-only GetEmployeePayrollStatus
        /// rather than returning false.
        /// </summary>
        public bool IsEmployeeLeaver(int vintFKLUPayrollStatus)
        {
            if ("Left" == GetEmployeePayrollStatus(vintFKLUPayrollStatus))
            {
                return true;
            }
            else
            {
                return false;
            }
        }

        /// <summary>
        /// Same test as IsEmployeeLeaver, against the text "Deceased".
        /// </summary>
        public bool IsEmployeeDead(dstEmployee.tblEmployeeRow vdrEmployee)
        {
            if ("Deceased" == GetEmployeePayrollStatus(vdrEmployee))
            {
                return true;
            }
            else
            {
                return false;
            }
        }

        public bool IsEmployeeDead(int vintFKLUPayrollStatus)
        {
            if ("Deceased" == GetEmployeePayrollStatus(vintFKLUPayrollStatus))
            {
                return true;
            }
            else
            {
                return false;
            }
        }

        /// <summary>
        /// Loads the whole pay-frequency lookup, finds the row for the employee's key, and returns
        /// true for "Weekly", "2-weekly" and "4-weekly"; any other text is false. A key with no
        /// lookup row makes FirstOrDefault return null, so reading strPayFrequency raises an
        /// exception.
        /// </summary>
        public bool IsEmployeePaidInXWeekIncrements(dstEmployee.tblEmployeeRow vdrEmployee)
        {
            string strPayFrequency = "";
            clsLUPayFrequency objLUPayFrequency = new clsLUPayFrequency();
            dstLUPayFrequency.tblLUPayFrequencyDataTable dtLUPayFrequency = new dstLUPayFrequency.tblLUPayFrequencyDataTable();

            try
            {
                objLUPayFrequency.GetLUPayFrequencyRows(ref dtLUPayFrequency);

                strPayFrequency = (
                    from p in dtLUPayFrequency
                    where p.lngPKLUPayFrequency == vdrEmployee.lngFKLUPayFrequency
                    select p).FirstOrDefault<dstLUPayFrequency.tblLUPayFrequencyRow>().strPayFrequency;

                if (strPayFrequency == "Weekly")
                {
                    return true;
                }
                if (strPayFrequency == "2-weekly")
                {
                    return true;
                }
                if (strPayFrequency == "4-weekly")
                {
                    return true;
                }
                return false;
            }
            catch (Exception ex)
            {
                throw ex;
            }

        }


        /// <summary>
        /// Key form with the same text rules; the column overload of GetDerivedAnnualSalary depends
        /// on it.
        /// </summary>
        public bool IsEmployeePaidInXWeekIncrements(int vintFKLUPayFrequency)
        {
            string strPayFrequency = "";
            clsLUPayFrequency objLUPayFrequency = new clsLUPayFrequency();
            dstLUPayFrequency.tblLUPayFrequencyDataTable dtLUPayFrequency = new dstLUPayFrequency.tblLUPayFrequencyDataTable();

            try
            {
                objLUPayFrequency.GetLUPayFrequencyRows(ref dtLUPayFrequency);

                strPayFrequency = (
                    from p in dtLUPayFrequency
                    where p.lngPKLUPayFrequency == vintFKLUPayFrequency
                    select p).FirstOrDefault<dstLUPayFrequency.tblLUPayFrequencyRow>().strPayFrequency;

                if (strPayFrequency == "Weekly")
                {
                    return true;
                }
                if (strPayFrequency == "2-weekly")
                {
                    return true;
                }
                if (strPayFrequency == "4-weekly")
                {
                    return true;
                }
                return false;
            }
            catch (Exception ex)
            {
                throw ex;
            }

        }

        /// <summary>
        /// Returns blnSalaried as stored. GetDerivedAnnualSalary uses it to choose salary over rate
        /// × hours.
        /// </summary>
        public bool IsEmployeeSalaried(dstEmployee.tblEmployeeRow vdrEmployee)
        {
            if (vdrEmployee.blnSalaried == true)
            {
                return true;
            }
            else
            {
                return false;
            }
        }

        /// <summary>
        /// An overseas national has a non-blank foreign country and a blank postcode, where
        /// whitespace-only counts as blank through Trim. For example, country "France" with
        /// postcode "  " is true, and with any real postcode is false.
        /// </summary>
        public bool IsEmployeeOverseasNational(dstEmployee.tblEmployeeRow vdrEmployee)
        {
            if (vdrEmployee.strForeignCountry.Trim().Length > 0 && vdrEmployee.strPostcode.Trim().Length == 0)
            {
                return true;
            }
            else
            {
                return false;
            }
        }

        /// <summary>
        /// String form with the same rule. vstrForeignCountry must not be null, and vstrPostcode is
        /// only read when the country is non-blank, because &amp;&amp; stops early.
        /// </summary>
        public bool IsEmployeeOverseasNational(string vstrForeignCountry, string vstrPostcode)
        {
            if (vstrForeignCountry.Trim().Length > 0 && vstrPostcode.Trim().Length == 0)
            {
                return true;
            }
            else
            {
                return false;
            }
        }

        /// <summary>
        /// Awaiting an NI number means a non-blank foreign country with a blank NI number, with
        /// whitespace counting as blank; the postcode plays no part here.
        /// </summary>
        public bool IsEmployeeOverseasNationalAwaitingNINumber(dstEmployee.tblEmployeeRow vdrEmployee)
        {
            if (vdrEmployee.strForeignCountry.Trim().Length > 0 && vdrEmployee.strNINumber.Trim().Length == 0)
            {
                return true;
            }
            else
            {
                return false;
            }
        }
        public bool IsEmployeeOverseasNationalAwaitingNINumber(string vstrForeignCountry, string vstrNINumber)
        {
            if (vstrForeignCountry.Trim().Length > 0 && vstrNINumber.Trim().Length == 0)
            {
                return true;
            }
            else
            {
                return false;
            }
        }

        /// <summary>
        /// Married only for marital status code 1; every other code, 0 included, is false.
        /// </summary>
        public bool IsEmployeeMarried(dstEmployee.tblEmployeeRow vdrEmployee)
        {
            if (vdrEmployee.lngMaritalStatus == 1)
            {
                return true;
            }
            else
            {
                return false;
            }
        }

        public bool IsEmployeeMarried(int vintMaritalStatus)
        {
            if (vintMaritalStatus == 1)
            {
                return true;
            }
            else
            {
                return false;
            }
        }

        /// <summary>
        /// True only when the employee has an auto-enrolment history row and clsAutoEnrolHistory
        /// judges the newest one as enrolled. No history gives false.
        /// </summary>
        public bool IsEmployeeEnrolledInAutoEnrolmentScheme(int vintPKEmployee)
        {
            bool blnRetVal = true;
            clsAutoEnrolHistory objAutoEnrolHistory = new clsAutoEnrolHistory();
            dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable dtAutoEnrolHistory = new dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable();
            dstAutoEnrolHistory.tblAutoEnrolHistoryRow drAutoEnrolHistory = (dstAutoEnrolHistory.tblAutoEnrolHistoryRow)dtAutoEnrolHistory.NewRow();


            if (objAutoEnrolHistory.GetMostRecentAutoEnrolHistoryRowByFKEmployee(vintPKEmployee, ref drAutoEnrolHistory))
            {
                blnRetVal = objAutoEnrolHistory.IsEnrolledInAutoEnrolmentPensionScheme(drAutoEnrolHistory);
            }
            else
            {
                blnRetVal = false;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Counts rows in the table passed in, with no database access. All, and any unlisted type,
        /// count every row; Subcontractors counts rows with blnSubcontractor set, and Employees
        /// counts the rest. For 10 rows with 3 subcontractors the results are 10, 3 and 7.
        /// </summary>
        public int EmployeeCount(dstEmployee.tblEmployeeDataTable vdtEmployee, EmployeeType venmEmployeeType)
        {
            int rintRetVal = 0;

            try
            {
                switch (venmEmployeeType)
                {
                    case EmployeeType.All:
                        rintRetVal = vdtEmployee.Count;
                        break;
                    case EmployeeType.Subcontractors:
                        rintRetVal = vdtEmployee.Where(e => e.blnSubcontractor == true).Count();
                        break;
                    case EmployeeType.Employees:
                        rintRetVal = vdtEmployee.Where(e => e.blnSubcontractor == false).Count();
                        break;
                    default:
                        rintRetVal = vdtEmployee.Count;
                        break;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return rintRetVal;
        }

        /// <summary>
        /// The company's auto-enrolment active employee count, as the data layer defines it, comes
        /// back through rintCountEmployees. The flag starts false, so it reflects only the select's
        /// result.
        /// </summary>
        public bool GetCountOfAEActiveEmployees(int vlngFKCompany, ref int rintCountEmployees)
        {
            clsDALEmployee objDALEmployee = new clsDALEmployee();
            bool blnRetVal = false;

            try
            {
                blnRetVal = objDALEmployee.SelectCountOfAEActiveEmployees(vlngFKCompany, ref rintCountEmployees);
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnRetVal;
        }

        /// <summary>
        /// Loads one company's employees that the data layer's earnings-trigger postponement select
        /// returns; the result flag is that select's.
        /// </summary>
        public bool GetEmployeesWithEJPostponementDate(int vlngFKCompany, ref dstEmployee.tblEmployeeDataTable rdtEmployee)
        {
            clsDALEmployee objDALEmployee = new clsDALEmployee();
            bool blnRetVal = false;

            try
            {
                blnRetVal = objDALEmployee.SelectEmployeesWithEJPostponementDate(vlngFKCompany, ref rdtEmployee);
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnRetVal;
        }

        /// <summary>
        /// The HMRC intermediary report rows of the employees paid between the two dates, for the
        /// companies whose keys are listed with commas ("3,7,"), or for all companies when the
        /// list is empty.
        /// </summary>
        public bool GetHMRCIntermediaryReport(string vstrPKCompanies, DateTime vdtmFromDate, DateTime vdtmToDate, ref dstxHMRCIntermediaryReport.spxSelectHMRCIntermediaryReportDataTable rdtHMRCIntermediaryReport)
        {
            clsDALEmployee objDALEmployee = new clsDALEmployee();
            bool blnRetVal = false;

            try
            {
                // The company key list and both dates go to the data layer unchanged; no parsing
                // or date-range check happens here.
                blnRetVal = objDALEmployee.SelectHMRCIntermediaryReport(vstrPKCompanies, vdtmFromDate, vdtmToDate, ref rdtHMRCIntermediaryReport);
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return blnRetVal;
        }
    }
}
