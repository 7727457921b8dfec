namespace CALDATIX
{
    using BELNETIX;
    using System;
    using System.Data.SqlClient;

    /// <summary>
    /// A pay's SPP rows of the portal view vwPortalPaySPP.
    /// </summary>
    public class clsPortalPaySPP
    {
        /// <summary>
        /// The pay's SPP rows for upload to the portal; true when there are any.
        /// </summary>
        public bool GetPortalPaySPPRowByPay(int vintFKPay, ref dstxPortalPaySPP.vwPortalPaySPPDataTable rdtPortalPaySPP)
        {
            bool blnReturn = true;
            clsDALPortalPaySPP objDAL = new clsDALPortalPaySPP();
            try
            {
                blnReturn = objDAL.SelectRowByPay(vintFKPay, ref rdtPortalPaySPP);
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
