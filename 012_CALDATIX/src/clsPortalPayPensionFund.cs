namespace CALDATIX
{
    using BELNETIX;
    using System;
    using System.Data.SqlClient;

    /// <summary>
    /// A pay's pension funds rows of the portal view vwPortalPayPensionFund.
    /// </summary>
    public class clsPortalPayPensionFund
    {
        /// <summary>
        /// The pay's pension funds rows for upload to the portal; true when there are any.
        /// </summary>
        public bool GetPortalPayPensionFundRowByPay(int vintFKPay, ref dstxPortalPayPensionFund.vwPortalPayPensionFundDataTable rdtPortalPayPensionFund)
        {
            bool blnReturn = true;
            clsDALPortalPayPensionFund objDAL = new clsDALPortalPayPensionFund();
            try
            {
                blnReturn = objDAL.SelectRowByPay(vintFKPay, ref rdtPortalPayPensionFund);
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
