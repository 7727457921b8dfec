namespace CALDATIX
{
    using BELNETIX;
    using System;
    using System.Data.SqlClient;

    /// <summary>
    /// A pay's holiday rows of the portal view vwPortalPayHoliday.
    /// </summary>
    public class clsPortalPayHoliday
    {
        /// <summary>
        /// The pay's holiday rows for upload to the portal; true when there are any.
        /// </summary>
        public bool GetPortalPayHolidayRowByPay(int vintFKPay, ref dstxPortalPayHoliday.vwPortalPayHolidayDataTable rdtPortalPayHoliday)
        {
            bool blnReturn = true;
            clsDALPortalPayHoliday objDAL = new clsDALPortalPayHoliday();
            try
            {
                blnReturn = objDAL.SelectRowByPay(vintFKPay, ref rdtPortalPayHoliday);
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
