namespace CALDATIX
{
    using BELNETIX;
    using System;
    using System.Data.SqlClient;

    /// <summary>
    /// A pay's additions and deductions rows of the portal view vwPortalPayAdditionDeduction.
    /// </summary>
    public class clsPortalPayAdditionDeduction
    {
        /// <summary>
        /// The pay's additions and deductions rows for upload to the portal; true when there are any.
        /// </summary>
        public bool GetPortalPayAdditionDeductionRowByPay(int vintFKPay, ref dstxPortalPayAdditionDeduction.vwPortalPayAdditionDeductionDataTable rdt)
        {
            bool flag = true;
            clsDALPortalPayAdditionDeduction objDAL = new clsDALPortalPayAdditionDeduction();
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
