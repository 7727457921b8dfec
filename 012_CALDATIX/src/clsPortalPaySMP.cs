namespace CALDATIX
{
    using BELNETIX;
    using System;
    using System.Data.SqlClient;

    /// <summary>
    /// A pay's SMP rows of the portal view vwPortalPaySMP.
    /// </summary>
    public class clsPortalPaySMP
    {
        /// <summary>
        /// The pay's SMP rows for upload to the portal; true when there are any.
        /// </summary>
        public bool GetPortalPaySMPRowByPay(int vintFKPay, ref dstxPortalPaySMP.vwPortalPaySMPDataTable rdtPortalPaySMP)
        {
            bool blnReturn = true;
            clsDALPortalPaySMP objDAL = new clsDALPortalPaySMP();
            try
            {
                blnReturn = objDAL.SelectRowByPay(vintFKPay, ref rdtPortalPaySMP);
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
