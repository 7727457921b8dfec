/*
 * Builds the parameter list for the pension export detail insert or update procedure from one
 * typed row: an optional key first, then three integer foreign keys in a fixed order. The caller
 * passes its command by reference, and the parameters are appended to whatever the command already
 * holds.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
    /// <summary>
    /// Fills the tblPensionExportDetail procedure parameters from one typed row. A null column is sent as
    /// 0, an empty string, false or the default date, never as DBNull.
    /// </summary>
    internal class clsDALPensionExportDetailParameter
    {
        public bool SetParameter(ref SqlCommand rcmd, dstPensionExportDetail.tblPensionExportDetailRow vdrPensionExportDetail, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnFunctionOK = true;
            try
            {
                // Only Update sends the key; the insert procedure does not declare @lngPK.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrPensionExportDetail.lngPKPensionExportDetail;
                }
                // IsNull is checked by column name before the typed property is read, because the
                // generated property throws on a DBNull value.
                if (vdrPensionExportDetail.IsNull("lngFKPensionExport"))
                {
                    rcmd.Parameters.Add("@lngFKPensionExport", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPensionExport", SqlDbType.Int).Value = vdrPensionExportDetail.lngFKPensionExport;
                }
                if (vdrPensionExportDetail.IsNull("lngFKPensionExportField"))
                {
                    rcmd.Parameters.Add("@lngFKPensionExportField", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPensionExportField", SqlDbType.Int).Value = vdrPensionExportDetail.lngFKPensionExportField;
                }
                if (vdrPensionExportDetail.IsNull("lngFKPensionExportGroup"))
                {
                    // Example: a row with no group sends @lngFKPensionExportGroup = 0, so the
                    // procedure cannot tell an unset group from an id of 0.
                    rcmd.Parameters.Add("@lngFKPensionExportGroup", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPensionExportGroup", SqlDbType.Int).Value = vdrPensionExportDetail.lngFKPensionExportGroup;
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

            // The result is true whenever no exception was raised; a failure reaches the caller as
            // an exception, never as false.
            return blnFunctionOK;
        }
    }
}
