/*
 * Copies one configuration row into the parameters of a SqlCommand that the caller supplies and
 * then runs as an insert or update procedure. The key comes first and is added only on Update. The
 * submitter, variant, feature-set and version columns follow in that fixed order, so an insert
 * carries four parameters and an update carries five.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
    /// <summary>
    /// Fills the tblConfiguration procedure parameters from one typed row. A null column is sent as
    /// 0, an empty string, false or the default date, never as DBNull.
    /// </summary>
    internal class clsDALConfigurationParameter
    {
        public bool SetParameter(ref SqlCommand rcmd, dstConfiguration.tblConfigurationRow vdrConfiguration, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnFunctionOK = true;
            try
            {
                // Only Update sends the key; the insert procedure does not declare @lngPK.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrConfiguration.lngPKConfiguration;
                }
                // Each column is tested by name before its typed property is read, because a typed
                // row's getter throws on a null column instead of returning a value.
                if (vdrConfiguration.IsNull("lngFKUserOfSubmitter"))
                {
                    rcmd.Parameters.Add("@lngFKUserOfSubmitter", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKUserOfSubmitter", SqlDbType.Int).Value = vdrConfiguration.lngFKUserOfSubmitter;
                }
                if (vdrConfiguration.IsNull("lngFKVariant"))
                {
                    rcmd.Parameters.Add("@lngFKVariant", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKVariant", SqlDbType.Int).Value = vdrConfiguration.lngFKVariant;
                }
                if (vdrConfiguration.IsNull("lngEnumFeatureSet"))
                {
                    rcmd.Parameters.Add("@lngEnumFeatureSet", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngEnumFeatureSet", SqlDbType.Int).Value = vdrConfiguration.lngEnumFeatureSet;
                }
                // For example, an update of a row with key 7 and a null version sends @lngPK as 7,
                // then the three integer columns, then @strVersion as an empty string.
                if (vdrConfiguration.IsNull("strVersion"))
                {
                    rcmd.Parameters.Add("@strVersion", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strVersion", SqlDbType.NVarChar).Value = vdrConfiguration.strVersion;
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

            // The method returns only after every parameter was added, so the result here is true;
            // any failure reaches the caller as the rethrown exception, never as false.
            return blnFunctionOK;
        }
    }
}
