/*
 * Fills a SqlCommand's parameters from one dstPortalUserToEmployee row for an insert or update
 * procedure: @lngWPK on Update only, then the user and employee keys as BigInt, each sent as 0
 * when its column holds DBNull.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace IxneRex
{
    /// <summary>
    /// Maps a tblPortalUserToEmployeeRow onto stored-procedure parameters for insert and update. Null
    /// columns go as 0, "" or false, so the procedure never gets DBNull.
    /// </summary>
    internal class clsDALPortalUserToEmployeeParameter
    {
        public bool SetParameter(ref SqlCommand rcmd, IxneRex.Datasets.Standard.dstPortalUserToEmployee.tblPortalUserToEmployeeRow vdrPortalUserToEmployee, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnSuccess = true;

            try
            {
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // The key property throws StrongTypingException if lngWPKPortalUserToEmployee
                    // holds DBNull, so an Update needs the key set.
                    rcmd.Parameters.Add("@lngWPK", SqlDbType.BigInt).Value = vdrPortalUserToEmployee.lngWPKPortalUserToEmployee;
                }

                // IsNull comes first because the typed getters throw on DBNull rather than return
                // a value.
                if (vdrPortalUserToEmployee.IsNull("lngWFKPortalUser"))
                {
                    rcmd.Parameters.Add("@lngWFKPortalUser", SqlDbType.BigInt).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngWFKPortalUser", SqlDbType.BigInt).Value = vdrPortalUserToEmployee.lngWFKPortalUser;
                }

                if (vdrPortalUserToEmployee.IsNull("lngWFKPortalEmployee"))
                {
                    rcmd.Parameters.Add("@lngWFKPortalEmployee", SqlDbType.BigInt).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngWFKPortalEmployee", SqlDbType.BigInt).Value = vdrPortalUserToEmployee.lngWFKPortalEmployee;
                }
            }
            catch (SqlException sqlErr)
            {
                blnSuccess = false;
                throw sqlErr;
            }
            catch (Exception Err)
            {
                // A StrongTypingException from the key lands here and is thrown again to the
                // caller.
                blnSuccess = false;
                throw Err;
            }
            return blnSuccess;
        }
    }
}
