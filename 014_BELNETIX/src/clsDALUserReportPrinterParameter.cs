/*
 * Loads one tblUserReportPrinter row into a stored-procedure command that the caller passes in and
 * later runs. The key goes in for Update only, followed by the printer, report and user foreign
 * keys. Each of these is tested with IsNull first, since its typed property throws on DBNull.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
    /// <summary>
    /// Fills the tblUserReportPrinter procedure parameters from one typed row. A null column is sent as
    /// 0, an empty string, false or the default date, never as DBNull.
    /// </summary>
    internal class clsDALUserReportPrinterParameter
    {
        /// <summary>
        /// The row must come from a table that has lngFKPrinter, lngFKReport and lngFKUser columns,
        /// because IsNull with an unknown column name throws ArgumentException.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstUserReportPrinter.tblUserReportPrinterRow vdrUserReportPrinter, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnFunctionOK = true;
            try
            {
                // Only Update sends the key; the insert procedure does not declare @lngPK.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrUserReportPrinter.lngPKUserReportPrinter;
                }
                if (vdrUserReportPrinter.IsNull("lngFKPrinter"))
                {
                    // A null becomes 0 here and for report and user below; for example, a row with
                    // only a user set sends printer 0, report 0 and its user key.
                    rcmd.Parameters.Add("@lngFKPrinter", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPrinter", SqlDbType.Int).Value = vdrUserReportPrinter.lngFKPrinter;
                }
                if (vdrUserReportPrinter.IsNull("lngFKReport"))
                {
                    rcmd.Parameters.Add("@lngFKReport", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKReport", SqlDbType.Int).Value = vdrUserReportPrinter.lngFKReport;
                }
                if (vdrUserReportPrinter.IsNull("lngFKUser"))
                {
                    rcmd.Parameters.Add("@lngFKUser", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKUser", SqlDbType.Int).Value = vdrUserReportPrinter.lngFKUser;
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

            // Any failure above leaves as an exception, so a value that is returned is true.
            return blnFunctionOK;
        }
    }
}
