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
        public bool GetPortalPaySickRowByPay(int vintFKPay, ref dstxPortalPaySick.vwPortalPaySickDataTable rdtPortalPaySick)
        {
            bool blnReturn = true;
            clsDALPortalPaySick objDAL = new clsDALPortalPaySick();
            try
            {
                blnReturn = objDAL.SelectRowByPay(vintFKPay, ref rdtPortalPaySick);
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
