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
        public bool GetPortalPaySAPRowByPay(int vintFKPay, ref dstxPortalPaySAP.vwPortalPaySAPDataTable rdt)
        {
            bool flag = true;
            clsDALPortalPaySAP objDAL = new clsDALPortalPaySAP();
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
