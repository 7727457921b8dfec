namespace CALDATIX
{
    using BELNETIX;
    using System;
    using System.Data.SqlClient;

    /// <summary>
    /// The divisions of the portal view vwPortalDivision.
    /// </summary>
    public class clsPortalDivision
    {
        /// <summary>
        /// The company's divisions waiting for upload to the portal; true when there are any.
        /// </summary>
        public bool GetPortalDivisionRowsPendingUploadByCompany(int vlngFKCompany, ref dstxPortalDivision.vwPortalDivisionDataTable rdtPortalDivision)
        {
            bool blnReturn = true;
            clsDALPortalDivision objDAL = new clsDALPortalDivision();
            try
            {
                blnReturn = objDAL.SelectRowsPendingUploadByCompany(vlngFKCompany, ref rdtPortalDivision);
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
