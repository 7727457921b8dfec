/*
 * Builds the parameters for one printer-report insert or update from a typed row and appends them
 * to the caller's command. The optional key, both foreign keys and the left and top margin offsets
 * all go as Int parameters, each checked for null before its typed property is read.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
    /// <summary>
    /// Fills the printer report procedure parameters from one typed row. A null column is sent as
    /// 0, an empty string, false or the default date, never as DBNull.
    /// </summary>
    internal class clsDALPrinterReportParameter
    {
        /// <summary>
        /// Appends parameters to the command it is given, so each command should pass through here
        /// once. Any exception is rethrown, so on a normal return the result is true and failure
        /// shows up only as an exception.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstPrinterReport.tblPrinterReportRow vdrPrinterReport, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnFunctionOK = true;
            try
            {
                // Only Update sends the key; the insert procedure does not declare @lngPK.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // The key is read through the typed property with no null check, so an Update
                    // row must already hold its primary key value.
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrPrinterReport.lngPKPrinterReport;
                }
                // Example on Insert: lngFKPrinter null and lngFKReport 7 give @lngFKPrinter 0 and
                // @lngFKReport 7, and no @lngPK.
                if (vdrPrinterReport.IsNull("lngFKPrinter"))
                {
                    rcmd.Parameters.Add("@lngFKPrinter", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPrinter", SqlDbType.Int).Value = vdrPrinterReport.lngFKPrinter;
                }
                if (vdrPrinterReport.IsNull("lngFKReport"))
                {
                    rcmd.Parameters.Add("@lngFKReport", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKReport", SqlDbType.Int).Value = vdrPrinterReport.lngFKReport;
                }
                // A null margin and a stored zero margin both reach the procedure as 0, so it
                // cannot tell them apart.
                if (vdrPrinterReport.IsNull("lngMarginOffsetLeft"))
                {
                    rcmd.Parameters.Add("@lngMarginOffsetLeft", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngMarginOffsetLeft", SqlDbType.Int).Value = vdrPrinterReport.lngMarginOffsetLeft;
                }
                if (vdrPrinterReport.IsNull("lngMarginOffsetTop"))
                {
                    rcmd.Parameters.Add("@lngMarginOffsetTop", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngMarginOffsetTop", SqlDbType.Int).Value = vdrPrinterReport.lngMarginOffsetTop;
                }
            }
            catch (SqlException err)
            {
                // This assignment never reaches a caller, because the next line throws before the
                // return runs.
                blnFunctionOK = false;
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
