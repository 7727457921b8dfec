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
        public bool GetPortalPayPensionFundRowByPay(int vintFKPay, ref dstxPortalPayPensionFund.vwPortalPayPensionFundDataTable rdt)
        {
            bool flag = true;
            clsDALPortalPayPensionFund objDAL = new clsDALPortalPayPensionFund();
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
