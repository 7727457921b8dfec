namespace CALDATIX
{
    using BELNETIX;
    using System;
    using System.Data.SqlClient;

    /// <summary>
    /// A pay's shared parental leave rows of the portal view vwPortalPaySharedPL.
    /// </summary>
    public class clsPortalPaySharedPL
    {
        /// <summary>
        /// The pay's shared parental leave rows for upload to the portal; true when there are any.
        /// </summary>
        public bool GetPortalPaySharedPLByPay(int vintFKPay, ref dstxPortalPaySharedPL.vwPortalPaySharedPLDataTable rdtPortalPaySharedPL)
        {
            bool blnReturn = true;
            clsDALPortalPaySharedPL objDAL = new clsDALPortalPaySharedPL();
            try
            {
                blnReturn = objDAL.SelectRowByPay(vintFKPay, ref rdtPortalPaySharedPL);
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
