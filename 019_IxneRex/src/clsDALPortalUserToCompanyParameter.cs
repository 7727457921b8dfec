/*
 * Fills a SqlCommand's parameters from one tblPortalUserToCompanyRow for an insert or update
 * procedure: @lngWPK on Update only, then the user and company keys as BigInt, each sent as 0 when
 * its column is null.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace IxneRex
{
    /// <summary>
    /// Maps a tblPortalUserToCompanyRow onto stored-procedure parameters for insert and update. Null
    /// columns go as 0, "" or false, so the procedure never gets DBNull.
    /// </summary>
    internal class clsDALPortalUserToCompanyParameter
    {
        /// <summary>
        /// Appends to the caller's command and returns true whenever it returns; errors are
        /// rethrown.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, IxneRex.Datasets.Standard.dstPortalUserToCompany.tblPortalUserToCompanyRow vdrPortalUserToCompany, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnSuccess = true;

            try
            {
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // The key is read without an IsNull test.
                    rcmd.Parameters.Add("@lngWPK", SqlDbType.BigInt).Value = vdrPortalUserToCompany.lngWPKPortalUserToCompany;
                }

                if (vdrPortalUserToCompany.IsNull("lngWFKPortalUser"))
                {
                    rcmd.Parameters.Add("@lngWFKPortalUser", SqlDbType.BigInt).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngWFKPortalUser", SqlDbType.BigInt).Value = vdrPortalUserToCompany.lngWFKPortalUser;
                }

                // For example, a row with user 3 and a null company sends @lngWFKPortalUser = 3
                // and @lngWFKPortalCompany = 0.
                if (vdrPortalUserToCompany.IsNull("lngWFKPortalCompany"))
                {
                    rcmd.Parameters.Add("@lngWFKPortalCompany", SqlDbType.BigInt).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngWFKPortalCompany", SqlDbType.BigInt).Value = vdrPortalUserToCompany.lngWFKPortalCompany;
                }
            }
            catch (SqlException sqlErr)
            {
                blnSuccess = false;
                // Rethrown, leaving any parameters already added on the command.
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
