/*
 * Adds the parameters for a NestSubmissionEmployeeLink insert or update procedure call to a
 * SqlCommand the caller has already built, reading each value from one typed dataset row. The
 * caller chooses the operation. The method only appends parameters and never clears the
 * collection, so it should run once per command; a second call would add every name again.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
    /// <summary>
    /// Fills the tblNestSubmissionEmployeeLink procedure parameters from one typed row. A null column is sent as
    /// 0, an empty string, false or the default date, never as DBNull.
    /// </summary>
    internal class clsDALNestSubmissionEmployeeLinkParameter
    {
        public bool SetParameter(ref SqlCommand rcmd, dstNestSubmissionEmployeeLink.tblNestSubmissionEmployeeLinkRow vdrNestSubmissionEmployeeLink, clsEnum.enmSQLOperation venmSQLOperation)
        {
            // This flag stays true on every normal exit. Both catch blocks rethrow, so a caller
            // gets either true or an exception, never false.
            bool blnFunctionOK = true;
            try
            {
                // Only Update sends the key; the insert procedure does not declare @lngPK.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // The key is read without an IsNull check, and a typed row getter throws on a
                    // null column. An Update therefore needs a row whose key is set.
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrNestSubmissionEmployeeLink.lngPKNestSubmissionEmployeeLink;
                }
                if (vdrNestSubmissionEmployeeLink.IsNull("lngFKEmployee"))
                {
                    rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = vdrNestSubmissionEmployeeLink.lngFKEmployee;
                }
                // For example, a row with lngFKEmployee null and lngFKNestTransaction 42 sends
                // @lngFKEmployee = 0 and @lngFKNestTransaction = 42.
                if (vdrNestSubmissionEmployeeLink.IsNull("lngFKNestTransaction"))
                {
                    rcmd.Parameters.Add("@lngFKNestTransaction", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKNestTransaction", SqlDbType.Int).Value = vdrNestSubmissionEmployeeLink.lngFKNestTransaction;
                }
                // Despite its PK prefix, this column is sent for both Insert and Update, with the
                // same null-to-0 rule as the other integer columns.
                if (vdrNestSubmissionEmployeeLink.IsNull("lngPKNestEmployeeLink"))
                {
                    rcmd.Parameters.Add("@lngPKNestEmployeeLink", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngPKNestEmployeeLink", SqlDbType.Int).Value = vdrNestSubmissionEmployeeLink.lngPKNestEmployeeLink;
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
