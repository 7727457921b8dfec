namespace CALDATIX
{
    using BELNETIX;
    using System;
    using System.Data.SqlClient;

    /// <summary>
    /// A pay's SAP rows of the portal view vwPortalPaySAP.
    /// </summary>
    public class clsPortalPaySAP
    {
        /// <summary>
        /// The pay's SAP rows for upload to the portal; true when there are any.
        /// </summary>
        public bool GetPortalPaySAPRowByPay(int vintFKPay, ref dstxPortalPaySAP.vwPortalPaySAPDataTable rdtPortalPaySAP)
        {
            bool blnReturn = true;
            clsDALPortalPaySAP objDAL = new clsDALPortalPaySAP();
            try
            {
                blnReturn = objDAL.SelectRowByPay(vintFKPay, ref rdtPortalPaySAP);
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
