namespace CALDATIX
{
    using BELNETIX;
    using System;
    using System.Data.SqlClient;

    /// <summary>
    /// A pay's sick pay rows of the portal view vwPortalPaySick.
    /// </summary>
    public class clsPortalPaySick
    {
        /// <summary>
        /// The pay's sick pay rows for upload to the portal; true when there are any.
        /// </summary>
        public bool GetPortalPaySickRowByPay(int vintFKPay, ref dstxPortalPaySick.vwPortalPaySickDataTable rdt)
        {
            bool flag = true;
            clsDALPortalPaySick objDAL = new clsDALPortalPaySick();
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
