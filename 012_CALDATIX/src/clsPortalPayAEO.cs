namespace CALDATIX
{
    using BELNETIX;
    using System;
    using System.Data.SqlClient;

    /// <summary>
    /// A pay's attachment of earnings orders rows of the portal view vwPortalPayAEO.
    /// </summary>
    public class clsPortalPayAEO
    {
        /// <summary>
        /// The pay's attachment of earnings orders rows for upload to the portal; true when there are any.
        /// </summary>
        public bool GetPortalPayAEORowByPay(int vintFKPay, ref dstxPortalPayAEO.vwPortalPayAEODataTable rdt)
        {
            bool flag = true;
            clsDALPortalPayAEO objDAL = new clsDALPortalPayAEO();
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
