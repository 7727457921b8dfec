/*
 * Copies one company-month row into named parameters on a caller's SqlCommand, ready for the
 * tblCompanyMonth insert or update procedure. The caller builds the command and then calls
 * SetParameter once with the row and the operation. The method adds the key when the operation
 * needs it, then adds one typed parameter per column in a fixed sequence, testing each column with
 * IsNull before it reads the typed property. The command's parameter collection is the only state
 * it changes, and it changes it in place.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
    /// <summary>
    /// Fills the tblCompanyMonth procedure parameters from one typed row. A null column is sent as
    /// 0, an empty string, false or the default date, never as DBNull.
    /// </summary>
    internal class clsDALCompanyMonthParameter
    {
        /// <summary>
        /// Returns true once all parameters are added; failures are thrown.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstCompanyMonth.tblCompanyMonthRow vdrCompanyMonth, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnFunctionOK = true;
            try
            {
                // Only Update sends the key; the insert procedure does not declare @lngPK.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // The key is read with no IsNull test, so a row whose lngPKCompanyMonth holds
                    // DBNull makes the typed accessor throw, and that exception reaches the
                    // caller.
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrCompanyMonth.lngPKCompanyMonth;
                }
                // IsNull is checked first because a typed DataSet property throws when its column
                // holds DBNull. The string must match a tblCompanyMonth column exactly, or
                // DataRow.IsNull throws ArgumentException.
                if (vdrCompanyMonth.IsNull("lngFKCompany"))
                {
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vdrCompanyMonth.lngFKCompany;
                }
                if (vdrCompanyMonth.IsNull("dtmMonthEndDate"))
                {
                    // A null end date and a row that really holds the default date reach the
                    // procedure alike. SQL datetime accepts only 1753 to 9999, so that default
                    // must fall in this range.
                    rcmd.Parameters.Add("@dtmMonthEndDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmMonthEndDate", SqlDbType.DateTime).Value = vdrCompanyMonth.dtmMonthEndDate;
                }
                if (vdrCompanyMonth.IsNull("dtmMonthStartDate"))
                {
                    rcmd.Parameters.Add("@dtmMonthStartDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmMonthStartDate", SqlDbType.DateTime).Value = vdrCompanyMonth.dtmMonthStartDate;
                }
                if (vdrCompanyMonth.IsNull("dtmPayDate"))
                {
                    rcmd.Parameters.Add("@dtmPayDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmPayDate", SqlDbType.DateTime).Value = vdrCompanyMonth.dtmPayDate;
                }
                if (vdrCompanyMonth.IsNull("lngMonthNumber"))
                {
                    // For example, a row with lngMonthNumber null sends @lngMonthNumber = 0, the
                    // same value as a month stored as 0.
                    rcmd.Parameters.Add("@lngMonthNumber", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngMonthNumber", SqlDbType.Int).Value = vdrCompanyMonth.lngMonthNumber;
                }
            }
            catch (SqlException err)
            {
                blnFunctionOK = false;
                // Parameters added before the failing column stay on rcmd, because nothing removes
                // them.
                throw err;
            }
            catch (Exception err)
            {
                blnFunctionOK = false;
                throw err;
            }

            return blnFunctionOK;
        }
    }
}
