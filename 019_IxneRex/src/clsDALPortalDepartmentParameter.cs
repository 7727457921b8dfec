/*
 * Fills a SqlCommand's parameter collection from one tblPortalDepartmentRow for an insert or
 * update stored procedure. SetParameter adds the key parameter only for Update. It then adds one
 * parameter per data column, testing each column with IsNull before reading its typed property and
 * sending a fixed value in its place when the column is null.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace IxneRex
{
    /// <summary>
    /// Maps a tblPortalDepartmentRow onto stored-procedure parameters for insert and update. Null
    /// columns go as 0, "" or false, so the procedure never gets DBNull.
    /// </summary>
    internal class clsDALPortalDepartmentParameter
    {
        /// <summary>
        /// Adds to the caller's command, so each call appends a further set of parameters. The
        /// method returns true whenever it returns, and any error reaches the caller as an
        /// exception.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, IxneRex.Datasets.Standard.dstPortalDepartment.tblPortalDepartmentRow vdrPortalDepartment, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnSuccess = true;

            try
            {
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // Insert leaves @lngWPK out; the key property is read with no IsNull test,
                    // unlike the columns below.
                    rcmd.Parameters.Add("@lngWPK", SqlDbType.BigInt).Value = vdrPortalDepartment.lngWPKPortalDepartment;
                }

                // For example, a DBNull company key sends @lngWFKPortalCompany = 0, and a key of
                // 42 sends 42.
                if (vdrPortalDepartment.IsNull("lngWFKPortalCompany"))
                {
                    rcmd.Parameters.Add("@lngWFKPortalCompany", SqlDbType.BigInt).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngWFKPortalCompany", SqlDbType.BigInt).Value = vdrPortalDepartment.lngWFKPortalCompany;
                }

                if (vdrPortalDepartment.IsNull("lngWFKPortalRegistration"))
                {
                    rcmd.Parameters.Add("@lngWFKPortalRegistration", SqlDbType.BigInt).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngWFKPortalRegistration", SqlDbType.BigInt).Value = vdrPortalDepartment.lngWFKPortalRegistration;
                }

                // This column goes as SqlDbType.Int, not BigInt like the two keys above; a null
                // value sends 0.
                if (vdrPortalDepartment.IsNull("lngPKPortalDepartment"))
                {
                    rcmd.Parameters.Add("@lngPKPortalDepartment", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngPKPortalDepartment", SqlDbType.Int).Value = vdrPortalDepartment.lngPKPortalDepartment;
                }

                // With no size given, SqlClient sizes the NVarChar parameter from the string it
                // holds, so a null name goes as an empty string of length 0.
                if (vdrPortalDepartment.IsNull("strDepartmentName"))
                {
                    rcmd.Parameters.Add("@strDepartmentName", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strDepartmentName", SqlDbType.NVarChar).Value = vdrPortalDepartment.strDepartmentName;
                }
            }
            catch (SqlException sqlErr)
            {
                blnSuccess = false;
                throw sqlErr;
            }
            catch (Exception Err)
            {
                blnSuccess = false;
                throw Err;
            }
            return blnSuccess;
        }
    }
}
