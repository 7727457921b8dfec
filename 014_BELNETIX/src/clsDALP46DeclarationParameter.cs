using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
    /// <summary>
    /// Fills the tblP46Declaration procedure parameters from one typed row. A null column is sent as
    /// 0, an empty string, false or the default date, never as DBNull.
    /// </summary>
    internal class clsDALP46DeclarationParameter
    {
        /// <summary>
        /// Returns true once all parameters are added; failures are thrown.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstP46Declaration.tblP46DeclarationRow vdrP46Declaration, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnFunctionOK = true;
            try
            {
                // Only Update sends the key; the insert procedure does not declare @lngPK.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrP46Declaration.lngPKP46Declaration;
                }
                if (vdrP46Declaration.IsNull("lngFKEmployee"))
                {
                    rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = vdrP46Declaration.lngFKEmployee;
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
