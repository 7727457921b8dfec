namespace CALDATIX
{
    using BELNETIX;
    using System;
    using System.Data.SqlClient;

    /// <summary>
    /// A pay's NI rows of the portal view vwPortalPayNI.
    /// </summary>
    public class clsPortalPayNI
    {
        /// <summary>
        /// The pay's NI rows for upload to the portal; true when there are any.
        /// </summary>
        public bool GetPortalPayNIRowByPay(int vintFKPay, ref dstxPortalPayNI.vwPortalPayNIDataTable rdtPortalPayNI)
        {
            bool blnReturn = true;
            clsDALPortalPayNI objDAL = new clsDALPortalPayNI();
            try
            {
                blnReturn = objDAL.SelectRowByPay(vintFKPay, ref rdtPortalPayNI);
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
