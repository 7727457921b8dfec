namespace CALDATIX
{
    using BELNETIX;
    using System;
    using System.Data.SqlClient;

    /// <summary>
    /// The locations of the portal view vwPortalLocation.
    /// </summary>
    public class clsPortalLocation
    {
        /// <summary>
        /// The company's locations waiting for upload to the portal; true when there are any.
        /// </summary>
        public bool GetPortalLocationRowsPendingUploadByCompany(int vlngFKCompany, ref dstxPortalLocation.vwPortalLocationDataTable rdtPortalLocation)
        {
            bool blnReturn = true;
            clsDALPortalLocation objDAL = new clsDALPortalLocation();
            try
            {
                blnReturn = objDAL.SelectRowsPendingUploadByCompany(vlngFKCompany, ref rdtPortalLocation);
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
