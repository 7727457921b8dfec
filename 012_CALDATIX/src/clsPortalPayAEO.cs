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
        public bool GetPortalPayAEORowByPay(int vintFKPay, ref dstxPortalPayAEO.vwPortalPayAEODataTable rdtPortalPayAEO)
        {
            bool blnReturn = true;
            clsDALPortalPayAEO objDAL = new clsDALPortalPayAEO();
            try
            {
                blnReturn = objDAL.SelectRowByPay(vintFKPay, ref rdtPortalPayAEO);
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
