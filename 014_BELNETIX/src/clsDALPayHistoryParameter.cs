/*
 * Adds the PayHistory insert or update procedure parameters to a SqlCommand the caller has built,
 * taking the values from one typed row. It adds an optional key, two integer references and a pay
 * date. It only appends to the command's collection, so it should be called once per command.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
    /// <summary>
    /// Fills the tblPayHistory procedure parameters from one typed row. A null column is sent as
    /// 0, an empty string, false or the default date, never as DBNull.
    /// </summary>
    internal class clsDALPayHistoryParameter
    {
        public bool SetParameter(ref SqlCommand rcmd, dstPayHistory.tblPayHistoryRow vdrPayHistory, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnFunctionOK = true;
            try
            {
                // Only Update sends the key; the insert procedure does not declare @lngPK.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // There is no null check here, so an Update row must already hold its key, or
                    // the typed getter throws.
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrPayHistory.lngPKPayHistory;
                }
                if (vdrPayHistory.IsNull("lngFKEmployee"))
                {
                    rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = vdrPayHistory.lngFKEmployee;
                }
                if (vdrPayHistory.IsNull("lngFKPayFrequency"))
                {
                    rcmd.Parameters.Add("@lngFKPayFrequency", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPayFrequency", SqlDbType.Int).Value = vdrPayHistory.lngFKPayFrequency;
                }
                if (vdrPayHistory.IsNull("dtmPayDate"))
                {
                    // A null pay date is stored as clsDefaultColumnValues.dtm_DEFAULT_VALUE.
                    // Reading the table back, an unset date cannot be told apart from a date equal
                    // to that value.
                    rcmd.Parameters.Add("@dtmPayDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmPayDate", SqlDbType.DateTime).Value = vdrPayHistory.dtmPayDate;
                }
            }
            catch (SqlException err)
            {
                blnFunctionOK = false;
                throw err;
            }
            catch (Exception err)
            {
                blnFunctionOK = false;
                throw err;
            }

            // The method reaches this line only after every parameter has been added, so it
            // returns true; any failure leaves through the rethrow instead.
            return blnFunctionOK;
        }
    }
}
