/*
 * Copies one company extension row into procedure parameters. For updates the key goes first, then
 * the company link, two yes/no settings and a costings number. Null int columns fall back to 0 and
 * null bit columns to false. Each column is tested with IsNull before its typed property is read.
 * Any failure is rethrown instead of being reported through the returned flag.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
    /// <summary>
    /// Fills the tblCompanyExtension procedure parameters from one typed row. A null column is sent as
    /// 0, an empty string, false or the default date, never as DBNull.
    /// </summary>
    internal class clsDALCompanyExtensionParameter
    {
        public bool SetParameter(ref SqlCommand rcmd, dstCompanyExtension.tblCompanyExtensionRow vdrCompanyExtension, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnFunctionOK = true;
            // Any operation value other than Update leaves out the key, so the parameter list for
            // an insert starts with @lngFKCompany.
            try
            {
                // Only Update sends the key; the insert procedure does not declare @lngPK.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrCompanyExtension.lngPKCompanyExtension;
                }
                if (vdrCompanyExtension.IsNull("lngFKCompany"))
                {
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vdrCompanyExtension.lngFKCompany;
                }
                // A null blnBACSListDates is sent as false, the same as a stored false, so the
                // procedure cannot tell an unset flag from a cleared one.
                if (vdrCompanyExtension.IsNull("blnBACSListDates"))
                {
                    rcmd.Parameters.Add("@blnBACSListDates", SqlDbType.Bit).Value = false;
                }
                else
                {
                    // The Bit parameter takes the bool directly; true reaches the procedure as 1
                    // and false as 0.
                    rcmd.Parameters.Add("@blnBACSListDates", SqlDbType.Bit).Value = vdrCompanyExtension.blnBACSListDates;
                }
                if (vdrCompanyExtension.IsNull("blnShowRetainedHolidayPay"))
                {
                    rcmd.Parameters.Add("@blnShowRetainedHolidayPay", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnShowRetainedHolidayPay", SqlDbType.Bit).Value = vdrCompanyExtension.blnShowRetainedHolidayPay;
                }
                // lngCostings is sent as a plain int, and a null becomes 0 just as the foreign
                // keys do.
                if (vdrCompanyExtension.IsNull("lngCostings"))
                {
                    rcmd.Parameters.Add("@lngCostings", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngCostings", SqlDbType.Int).Value = vdrCompanyExtension.lngCostings;
                }
            }
            catch (SqlException err)
            {
                blnFunctionOK = false;
                throw err;
            }
            catch (Exception err)
            {
                blnFunctionOK = false;
                throw err;
            }

            // This line is reached only when every Add above succeeded, so the value here is
            // always true.
            return blnFunctionOK;
        }
    }
}
