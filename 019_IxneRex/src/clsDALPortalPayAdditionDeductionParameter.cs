/*
 * Fills a SqlCommand's parameters from one tblPortalPayAdditionDeductionRow for an insert or
 * update procedure. Only Update adds @lngWPK, and it comes first. Then four keys go as BigInt and
 * two columns as Int, in a fixed order. Each is checked with IsNull, so a missing value is sent as
 * 0 rather than read from the typed property.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace IxneRex
{
    /// <summary>
    /// Maps a tblPortalPayAdditionDeductionRow onto stored-procedure parameters for insert and update. Null
    /// columns go as 0, "" or false, so the procedure never gets DBNull.
    /// </summary>
    internal class clsDALPortalPayAdditionDeductionParameter
    {
        /// <summary>
        /// Parameters are appended to the caller's command, so calling this twice on one command
        /// calls Add again for every name. True is returned whenever the method completes.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, IxneRex.Datasets.Standard.dstPortalPayAdditionDeduction.tblPortalPayAdditionDeductionRow vdrPortalPayAdditionDeduction, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnSuccess = true;

            try
            {
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // Read with no IsNull test, unlike every data column below.
                    rcmd.Parameters.Add("@lngWPK", SqlDbType.BigInt).Value = vdrPortalPayAdditionDeduction.lngWPKPortalPayAdditionDeduction;
                }

                if (vdrPortalPayAdditionDeduction.IsNull("lngWFKPortalPay"))
                {
                    rcmd.Parameters.Add("@lngWFKPortalPay", SqlDbType.BigInt).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngWFKPortalPay", SqlDbType.BigInt).Value = vdrPortalPayAdditionDeduction.lngWFKPortalPay;
                }

                if (vdrPortalPayAdditionDeduction.IsNull("lngWFKPortalAdditionDeduction"))
                {
                    rcmd.Parameters.Add("@lngWFKPortalAdditionDeduction", SqlDbType.BigInt).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngWFKPortalAdditionDeduction", SqlDbType.BigInt).Value = vdrPortalPayAdditionDeduction.lngWFKPortalAdditionDeduction;
                }

                // For example, a row with lngWFKPortalPay 10 and lngWFKPortalDepartment null sends
                // @lngWFKPortalPay = 10 and @lngWFKPortalDepartment = 0.
                if (vdrPortalPayAdditionDeduction.IsNull("lngWFKPortalDepartment"))
                {
                    rcmd.Parameters.Add("@lngWFKPortalDepartment", SqlDbType.BigInt).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngWFKPortalDepartment", SqlDbType.BigInt).Value = vdrPortalPayAdditionDeduction.lngWFKPortalDepartment;
                }

                if (vdrPortalPayAdditionDeduction.IsNull("lngWFKPortalRegistration"))
                {
                    rcmd.Parameters.Add("@lngWFKPortalRegistration", SqlDbType.BigInt).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngWFKPortalRegistration", SqlDbType.BigInt).Value = vdrPortalPayAdditionDeduction.lngWFKPortalRegistration;
                }

                // The last two columns, lngFKPay and lngFKAdditionDeduction, go as SqlDbType.Int
                // rather than BigInt.
                if (vdrPortalPayAdditionDeduction.IsNull("lngFKPay"))
                {
                    rcmd.Parameters.Add("@lngFKPay", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPay", SqlDbType.Int).Value = vdrPortalPayAdditionDeduction.lngFKPay;
                }

                if (vdrPortalPayAdditionDeduction.IsNull("lngFKAdditionDeduction"))
                {
                    rcmd.Parameters.Add("@lngFKAdditionDeduction", SqlDbType.Int).Value = 0;
                }
                else
                {
                    // Reached only when lngFKAdditionDeduction holds a value; the typed property
                    // is never read for a null column.
                    rcmd.Parameters.Add("@lngFKAdditionDeduction", SqlDbType.Int).Value = vdrPortalPayAdditionDeduction.lngFKAdditionDeduction;
                }
            }
            catch (SqlException sqlErr)
            {
                blnSuccess = false;
                // Both catch blocks rethrow, so a failure part-way leaves the parameters added so
                // far on the command.
                throw sqlErr;
            }
            catch (Exception Err)
            {
                blnSuccess = false;
                throw Err;
            }
            return blnSuccess;
        }
    }
}
