/*
 * Copies one period month row into the named parameters of a stored procedure command for the
 * insert and update calls of clsDALPeriodMonth. It only appends parameters to the command it is
 * given and leaves the connection, text and transaction alone, so clsDALPeriodMonth can call it
 * before attaching a connection.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
    /// <summary>
    /// Fills the tblPeriodMonth procedure parameters from one typed row. A null column is sent as
    /// 0, an empty string, false or the default date, never as DBNull.
    /// </summary>
    internal class clsDALPeriodMonthParameter
    {
        /// <summary>
        /// Returns true once all parameters are added; failures are thrown.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstPeriodMonth.tblPeriodMonthRow vdrPeriodMonth, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnFunctionOK = true;
            try
            {
                // Only Update sends the key; the insert procedure does not declare @lngPK.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // The key is read without an IsNull check, so a row with a null key makes the
                    // typed property throw before anything is sent.
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrPeriodMonth.lngPKPeriodMonth;
                }
                // IsNull is tested first because the property of a strongly typed row throws when
                // its column holds DBNull.
                if (vdrPeriodMonth.IsNull("lngFKLUTaxYear"))
                {
                    rcmd.Parameters.Add("@lngFKLUTaxYear", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUTaxYear", SqlDbType.Int).Value = vdrPeriodMonth.lngFKLUTaxYear;
                }
                if (vdrPeriodMonth.IsNull("dtmMonthEndDate"))
                {
                    // SqlDbType.DateTime only holds dates from 1753 to 9999, so any value outside
                    // that range, the default included, fails when the command executes rather
                    // than here.
                    rcmd.Parameters.Add("@dtmMonthEndDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmMonthEndDate", SqlDbType.DateTime).Value = vdrPeriodMonth.dtmMonthEndDate;
                }
                if (vdrPeriodMonth.IsNull("dtmMonthStartDate"))
                {
                    rcmd.Parameters.Add("@dtmMonthStartDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmMonthStartDate", SqlDbType.DateTime).Value = vdrPeriodMonth.dtmMonthStartDate;
                }
                if (vdrPeriodMonth.IsNull("dtmPayDate"))
                {
                    rcmd.Parameters.Add("@dtmPayDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmPayDate", SqlDbType.DateTime).Value = vdrPeriodMonth.dtmPayDate;
                }
                if (vdrPeriodMonth.IsNull("lngMonthNumber"))
                {
                    // A null month number is sent as 0, and the database cannot then tell it apart
                    // from a stored 0.
                    rcmd.Parameters.Add("@lngMonthNumber", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngMonthNumber", SqlDbType.Int).Value = vdrPeriodMonth.lngMonthNumber;
                }
            }
            catch (SqlException err)
            {
                blnFunctionOK = false;
                // Errors from a column name the row's table lacks, or from the typed row, reach
                // clsDALPeriodMonth, whose own catch rethrows them.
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
