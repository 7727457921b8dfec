/*
 * Builds the stored-procedure parameter list for a default user-management row, for both insert
 * and update calls. The key is added as @lngPK only on Update. After it, each flag column is added
 * as a Bit parameter named after its column, and a DBNull column is sent as false instead of NULL.
 * Parameters are appended to the command passed in, and the method returns true unless an
 * exception is raised.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DraleRix;

namespace BELNETIX
{
    internal class clsDALDefaultUserManagementParameter
    {
        public bool SetParameter(ref SqlCommand rcmd,
                                 dstDefaultUserManagement.tblDefaultUserManagementRow vdrDefaultUserManagement,
                                 clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnRetVal = true;

            try
            {
                // Any other operation value, Insert included, sends no key parameter at all.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrDefaultUserManagement.lngPKDefaultUserManagement;
                }

                //fields
                if (vdrDefaultUserManagement.IsNull("blnChangeEmployee"))
                {
                    // A DBNull column is sent as false, so the procedure never receives NULL for
                    // this flag. For example, a new row with only blnViewEmployee set sends true
                    // for that flag and false for the other twelve.
                    rcmd.Parameters.Add("@blnChangeEmployee", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnChangeEmployee", SqlDbType.Bit).Value = vdrDefaultUserManagement.blnChangeEmployee;
                }
                if (vdrDefaultUserManagement.IsNull("blnDeleteEmployee"))
                {
                    rcmd.Parameters.Add("@blnDeleteEmployee", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnDeleteEmployee", SqlDbType.Bit).Value = vdrDefaultUserManagement.blnDeleteEmployee;
                }
                if (vdrDefaultUserManagement.IsNull("blnViewEmployee"))
                {
                    rcmd.Parameters.Add("@blnViewEmployee", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnViewEmployee", SqlDbType.Bit).Value = vdrDefaultUserManagement.blnViewEmployee;
                }
                if (vdrDefaultUserManagement.IsNull("blnBackProcessEmployee"))
                {
                    rcmd.Parameters.Add("@blnBackProcessEmployee", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnBackProcessEmployee", SqlDbType.Bit).Value = vdrDefaultUserManagement.blnBackProcessEmployee;
                }
                if (vdrDefaultUserManagement.IsNull("blnViewCompany"))
                {
                    rcmd.Parameters.Add("@blnViewCompany", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnViewCompany", SqlDbType.Bit).Value = vdrDefaultUserManagement.blnViewCompany;
                }
                if (vdrDefaultUserManagement.IsNull("blnChangeCompany"))
                {
                    rcmd.Parameters.Add("@blnChangeCompany", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnChangeCompany", SqlDbType.Bit).Value = vdrDefaultUserManagement.blnChangeCompany;
                }
                if (vdrDefaultUserManagement.IsNull("blnFBI"))
                {
                    rcmd.Parameters.Add("@blnFBI", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnFBI", SqlDbType.Bit).Value = vdrDefaultUserManagement.blnFBI;
                }
                if (vdrDefaultUserManagement.IsNull("blnSupervisor"))
                {
                    rcmd.Parameters.Add("@blnSupervisor", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnSupervisor", SqlDbType.Bit).Value = vdrDefaultUserManagement.blnSupervisor;
                }
                if (vdrDefaultUserManagement.IsNull("blnAllowPayrollMode"))
                {
                    rcmd.Parameters.Add("@blnAllowPayrollMode", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnAllowPayrollMode", SqlDbType.Bit).Value = vdrDefaultUserManagement.blnAllowPayrollMode;
                }
                if (vdrDefaultUserManagement.IsNull("blnShowReportSelection"))
                {
                    rcmd.Parameters.Add("@blnShowReportSelection", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnShowReportSelection", SqlDbType.Bit).Value = vdrDefaultUserManagement.blnShowReportSelection;
                }
                if (vdrDefaultUserManagement.IsNull("blnCreateCompanies"))
                {
                    rcmd.Parameters.Add("@blnCreateCompanies", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnCreateCompanies", SqlDbType.Bit).Value = vdrDefaultUserManagement.blnCreateCompanies;
                }
                if (vdrDefaultUserManagement.IsNull("blnBackupAllowed"))
                {
                    rcmd.Parameters.Add("@blnBackupAllowed", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnBackupAllowed", SqlDbType.Bit).Value = vdrDefaultUserManagement.blnBackupAllowed;
                }
                if (vdrDefaultUserManagement.IsNull("blnHideBulletinMsg"))
                {
                    rcmd.Parameters.Add("@blnHideBulletinMsg", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnHideBulletinMsg", SqlDbType.Bit).Value = vdrDefaultUserManagement.blnHideBulletinMsg;
                }
            }
            catch (SqlException ex)
            {
                // Any failure propagates as an exception, such as a column name missing from the
                // row's table in IsNull. Parameters added before the failure remain on rcmd.
                blnRetVal = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            // Always true when reached, so callers learn of problems only through exceptions.
            return blnRetVal;
        }
    }
}
