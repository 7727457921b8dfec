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
        public bool GetPortalDepartmentRowsPendingUploadByCompany(int vlngFKCompany, ref dstxPortalDepartment.vwPortalDepartmentDataTable rdtPortalDepartment)
        {
            bool blnReturn = true;
            clsDALPortalDepartment objDAL = new clsDALPortalDepartment();
            try
            {
                blnReturn = objDAL.SelectRowsPendingUploadByCompany(vlngFKCompany, ref rdtPortalDepartment);
            }
            catch (SqlException exception)
            {
                blnReturn = false;
                throw exception;
            }
            catch (Exception exception)
            {
                blnReturn = false;
                throw exception;
            }
            return blnReturn;
        }
    }
}
