using BELNETIX;
using System;

namespace CALDATIX
{
    /// <summary>
    /// Business wrapper over clsDALPortalPay that builds portal pay history for a company from its
    /// active employees.
    /// </summary>
    public class clsPortalPay
    {
        /// <summary>
        /// Gets Pay Rows for the active employees of a Company.
        /// </summary>
        /// <param name="vlngPKCompany">Company Key.</param>
        /// <param name="rdstxPortalPay">Returned Table.</param>
        /// <returns>Action success(true) or failure(false)</returns>
        public bool GetPortalPayByCompany(int vlngPKCompany, ref dstxPortalPay rdstxPortalPay)
        {
            // Each employee's rows are filled straight into rdstxPortalPay by reference, so the
            // caller's dataset collects every employee's rows in turn.
            bool blnRtn = true;
            clsDALPortalPay objDALPortalPay = new clsDALPortalPay();
            clsEmployee objEmployee = new clsEmployee();
            dstEmployee.tblEmployeeDataTable dtEmployee = new dstEmployee.tblEmployeeDataTable();
            dstxPortalPay dstxPortalPayEmployee = new dstxPortalPay();

            try
            {
                // Get employees for the current Company
                if (objEmployee.GetRowsByFKCompanyFilterActiveEmployees(vlngPKCompany, ref dtEmployee))
                {
                    foreach (dstEmployee.tblEmployeeRow drEmployee in dtEmployee.Rows)
                    {
                        // An employee whose lookup returns false adds nothing here, and the loop
                        // carries on with the next employee.
                        if (GetPortalPayByEmployee(drEmployee.lngPKEmployee, ref rdstxPortalPay))
                            rdstxPortalPay.Merge(dstxPortalPayEmployee);
                    }
                }
            }
            catch (System.Data.SqlClient.SqlException)
            {
                blnRtn = false;
                // The exception is rethrown, so callers see a failure as an exception rather than
                // as a false return value.
                throw;
            }
            catch (Exception)
            {
                blnRtn = false;
                throw;
            }

            return blnRtn;
        }

        /// <summary>
        /// Get employee's pay history.
        /// </summary>
        /// <param name="vlngFKEmployee">Employee Key.</param>
        /// <param name="rdstxPortalPay">Returned Table.</param>
        /// <returns>Action success(true) or failure(false)</returns>
        public bool GetPortalPayByEmployee(int vlngFKEmployee, ref dstxPortalPay rdstxPortalPay)
        {
            bool blnRtn = true;
            clsDALPortalPay objDALPortalPay = new clsDALPortalPay();
            clsEmployee objEmployee = new clsEmployee();
            dstEmployee.tblEmployeeDataTable dtEmployee = new dstEmployee.tblEmployeeDataTable();

            try
            {
                // The data layer's boolean result is passed through unchanged as this method's
                // result.
                blnRtn = objDALPortalPay.SelectPortalPayByEmployee(vlngFKEmployee, ref rdstxPortalPay);
            }
            catch (System.Data.SqlClient.SqlException)
            {
                blnRtn = false;
                throw;
            }
            catch (Exception)
            {
                blnRtn = false;
                throw;
            }

            return blnRtn;
        }

        /// <summary>
        /// The employee's pays for upload to the portal (the pay rows carry no upload state, so all of
        /// them); true when there are any.
        /// </summary>
        public bool GetPortalPayPendingUploadByEmployee(int vlngFKEmployee, ref dstxPortalPay.vwPortalPayDataTable rdtPortalPay)
        {
            bool blnRtn = true;
            dstxPortalPay objPortalPay = new dstxPortalPay();
            try
            {
                blnRtn = this.GetPortalPayByEmployee(vlngFKEmployee, ref objPortalPay);
                rdtPortalPay.Merge(objPortalPay.vwPortalPay);
            }
            catch (System.Data.SqlClient.SqlException exception)
            {
                blnRtn = false;
                throw exception;
            }
            catch (Exception exception)
            {
                blnRtn = false;
                throw exception;
            }
            return blnRtn;
        }
    }
}
