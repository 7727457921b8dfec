/*
 * Maps one tblTempGLCode row onto Int parameters for its department, division and location keys,
 * plus the primary key only for Update. The parameters go on the SqlCommand the caller passes in;
 * the caller runs the command afterwards.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
    /// <summary>
    /// Fills the tblTempGLCode procedure parameters from one typed row. A null column is sent as
    /// 0, an empty string, false or the default date, never as DBNull.
    /// </summary>
    internal class clsDALTempGLCodeParameter
    {
        /// <summary>
        /// Each Add appends to what the command already holds, so call this once per command.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstTempGLCode.tblTempGLCodeRow vdrTempGLCode, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnFunctionOK = true;
            try
            {
                // Only Update sends the key; the insert procedure does not declare @lngPK.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrTempGLCode.lngPKTempGLCode;
                }
                // IsNull must come before the typed property, whose getter throws
                // StrongTypingException on DBNull.
                if (vdrTempGLCode.IsNull("lngFKDepartment"))
                {
                    rcmd.Parameters.Add("@lngFKDepartment", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKDepartment", SqlDbType.Int).Value = vdrTempGLCode.lngFKDepartment;
                }
                // Example: lngFKDivision null and lngFKLocation 7 send @lngFKDivision = 0 and
                // @lngFKLocation = 7.
                if (vdrTempGLCode.IsNull("lngFKDivision"))
                {
                    rcmd.Parameters.Add("@lngFKDivision", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKDivision", SqlDbType.Int).Value = vdrTempGLCode.lngFKDivision;
                }
                // A 0 here stands both for a null column and for a stored 0.
                if (vdrTempGLCode.IsNull("lngFKLocation"))
                {
                    rcmd.Parameters.Add("@lngFKLocation", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLocation", SqlDbType.Int).Value = vdrTempGLCode.lngFKLocation;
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

            // Reached only after every Add succeeds, so the value returned is always true and
            // errors arrive as exceptions.
            return blnFunctionOK;
        }
    }
}
