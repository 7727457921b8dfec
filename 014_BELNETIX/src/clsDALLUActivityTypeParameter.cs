/*
 * Turns one typed activity type row into the named parameters of the insert or update procedure,
 * adding them to the command that the calling method passes in.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
    /// <summary>
    /// Fills the tblLUActivityType procedure parameters from one typed row. A null column is sent as
    /// 0, an empty string, false or the default date, never as DBNull.
    /// </summary>
    internal class clsDALLUActivityTypeParameter
    {
        /// <summary>
        /// Returns true once all parameters are added; failures are thrown.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstLUActivityType.tblLUActivityTypeRow vdrLUActivityType, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnFunctionOK = true;
            try
            {
                // Only Update sends the key; the insert procedure does not declare @lngPK.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // The typed key property throws when the key is null, so an Update needs a row
                    // that already carries its key.
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrLUActivityType.lngPKLUActivityType;
                }
                // IsNull looks the column up by name, so the string must match a column of the
                // typed table or the call throws. Checking it first avoids the typed property,
                // which throws on null.
                if (vdrLUActivityType.IsNull("lngPositionRelativeToPayslipDate"))
                {
                    // A null position and an explicit 0 reach the procedure as the same value.
                    rcmd.Parameters.Add("@lngPositionRelativeToPayslipDate", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngPositionRelativeToPayslipDate", SqlDbType.Int).Value = vdrLUActivityType.lngPositionRelativeToPayslipDate;
                }
                if (vdrLUActivityType.IsNull("lngenmRescheduleAction"))
                {
                    rcmd.Parameters.Add("@lngenmRescheduleAction", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmRescheduleAction", SqlDbType.Int).Value = vdrLUActivityType.lngenmRescheduleAction;
                }
                if (vdrLUActivityType.IsNull("lngenmDefaultAction"))
                {
                    rcmd.Parameters.Add("@lngenmDefaultAction", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmDefaultAction", SqlDbType.Int).Value = vdrLUActivityType.lngenmDefaultAction;
                }
                if (vdrLUActivityType.IsNull("strActivityTypeName"))
                {
                    // No size is given, so SqlClient sizes the NVarChar from the string itself. A
                    // null name and an empty name look the same to the procedure.
                    rcmd.Parameters.Add("@strActivityTypeName", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strActivityTypeName", SqlDbType.NVarChar).Value = vdrLUActivityType.strActivityTypeName;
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

            // Reached only after every Add succeeded, so in practice the method either returns
            // true or throws.
            return blnFunctionOK;
        }
    }
}
