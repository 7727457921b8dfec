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
        public bool GetPortalPayAdditionDeductionRowByPay(int vintFKPay, ref dstxPortalPayAdditionDeduction.vwPortalPayAdditionDeductionDataTable rdtPortalPayAdditionDeduction)
        {
            bool blnReturn = true;
            clsDALPortalPayAdditionDeduction objDAL = new clsDALPortalPayAdditionDeduction();
            try
            {
                blnReturn = objDAL.SelectRowByPay(vintFKPay, ref rdtPortalPayAdditionDeduction);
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
