using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
    /// <summary>
    /// Fills the tblReport procedure parameters from one typed row. A null column is sent as
    /// 0, an empty string, false or the default date, never as DBNull.
    /// </summary>
    internal class clsDALReportParameter
    {
        /// <summary>
        /// Returns true once all parameters are added; failures are thrown.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstReport.tblReportRow vdrReport, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnFunctionOK = true;
            try
            {
                // Only Update sends the key; the insert procedure does not declare @lngPK.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrReport.lngPKReport;
                }
                if (vdrReport.IsNull("lngFKReportMessage"))
                {
                    rcmd.Parameters.Add("@lngFKReportMessage", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKReportMessage", SqlDbType.Int).Value = vdrReport.lngFKReportMessage;
                }
                if (vdrReport.IsNull("lngReportNumber"))
                {
                    rcmd.Parameters.Add("@lngReportNumber", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngReportNumber", SqlDbType.Int).Value = vdrReport.lngReportNumber;
                }
                if (vdrReport.IsNull("strReportName"))
                {
                    rcmd.Parameters.Add("@strReportName", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strReportName", SqlDbType.NVarChar).Value = vdrReport.strReportName;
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

            return blnFunctionOK;
        }
    }
}
