using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
    /// <summary>
    /// Fills the tblPensionExportGroup procedure parameters from one typed row. A null column is sent as
    /// 0, an empty string, false or the default date, never as DBNull.
    /// </summary>
    internal class clsDALPensionExportGroupParameter
    {
        /// <summary>
        /// Returns true once all parameters are added; failures are thrown.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstPensionExportGroup.tblPensionExportGroupRow vdrPensionExportGroup, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnFunctionOK = true;
            try
            {
                // Only Update sends the key; the insert procedure does not declare @lngPK.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrPensionExportGroup.lngPKPensionExportGroup;
                }
                if (vdrPensionExportGroup.IsNull("strGroupName"))
                {
                    rcmd.Parameters.Add("@strGroupName", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strGroupName", SqlDbType.NVarChar).Value = vdrPensionExportGroup.strGroupName;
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
