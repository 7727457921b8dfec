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
        public bool GetPortalPaySPPRowByPay(int vintFKPay, ref dstxPortalPaySPP.vwPortalPaySPPDataTable rdt)
        {
            bool flag = true;
            clsDALPortalPaySPP objDAL = new clsDALPortalPaySPP();
            try
            {
                flag = objDAL.SelectRowByPay(vintFKPay, ref rdt);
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
