namespace CALDATIX
{
    using BELNETIX;
    using System;
    using System.Data.SqlClient;

    /// <summary>
    /// The departments of the portal view vwPortalDepartment.
    /// </summary>
    public class clsPortalDepartment
    {
        /// <summary>
        /// The company's departments waiting for upload to the portal; true when there are any.
        /// </summary>
        public bool GetPortalDepartmentRowsPendingUploadByCompany(int vlngFKCompany, ref dstxPortalDepartment.vwPortalDepartmentDataTable rdt)
        {
            bool flag = true;
            clsDALPortalDepartment objDAL = new clsDALPortalDepartment();
            try
            {
                flag = objDAL.SelectRowsPendingUploadByCompany(vlngFKCompany, ref rdt);
            }
            catch (SqlException exception)
            {
                flag = false;
                throw exception;
            }
            catch (Exception exception2)
            {
                flag = false;
                throw exception2;
            }
            return flag;
        }
    }
}
