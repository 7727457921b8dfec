/*
 * Builds the parameter list for the P35 detail insert and update procedures from one typed row,
 * and is called by clsDALP35Detail's InsertRow and UpdateRow overloads before the command
 * executes. Each nullable column is tested with IsNull by name before its typed property is read,
 * because a typed DataSet property throws StrongTypingException on DBNull. Parameters are added by
 * name, which is how StoredProcedure commands bind them, so their order does not matter.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
    /// <summary>
    /// Fills the tblP35Detail procedure parameters from one typed row. A null column is sent as
    /// 0, an empty string, false or the default date, never as DBNull.
    /// </summary>
    internal class clsDALP35DetailParameter
    {
        /// <summary>
        /// Returns true once all parameters are added; failures are thrown.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstP35Detail.tblP35DetailRow vdrP35Detail, clsEnum.enmSQLOperation venmSQLOperation)
        {
            // Starts true and only becomes false on the way to a rethrow, so callers never receive
            // false.
            bool blnFunctionOK = true;
            // Every Add below lands on the command the caller passed in; a partial list stays on
            // rcmd if an exception is thrown midway.
            try
            {
                // Only Update sends the key; the insert procedure does not declare @lngPK.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // The key is read without an IsNull check, so a row sent for Update must carry
                    // a key value.
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrP35Detail.lngPKP35Detail;
                }
                // The column name string must match the DataTable's column exactly; IsNull throws
                // for an unknown name.
                if (vdrP35Detail.IsNull("lngFKCompany"))
                {
                    // A null company is sent as 0 rather than DBNull, so the procedure receives
                    // key 0 instead of NULL.
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vdrP35Detail.lngFKCompany;
                }
                if (vdrP35Detail.IsNull("blnEmpOutOfUK"))
                {
                    // Null flags become false, so after a save the stored row cannot tell an unset
                    // flag from a cleared one.
                    rcmd.Parameters.Add("@blnEmpOutOfUK", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnEmpOutOfUK", SqlDbType.Bit).Value = vdrP35Detail.blnEmpOutOfUK;
                }
                if (vdrP35Detail.IsNull("blnEmpPaidtoThirdParty"))
                {
                    rcmd.Parameters.Add("@blnEmpPaidtoThirdParty", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnEmpPaidtoThirdParty", SqlDbType.Bit).Value = vdrP35Detail.blnEmpPaidtoThirdParty;
                }
                if (vdrP35Detail.IsNull("blnExpensesorBenefits"))
                {
                    rcmd.Parameters.Add("@blnExpensesorBenefits", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnExpensesorBenefits", SqlDbType.Bit).Value = vdrP35Detail.blnExpensesorBenefits;
                }
                if (vdrP35Detail.IsNull("blnFreeOfTaxPayments"))
                {
                    rcmd.Parameters.Add("@blnFreeOfTaxPayments", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnFreeOfTaxPayments", SqlDbType.Bit).Value = vdrP35Detail.blnFreeOfTaxPayments;
                }
                if (vdrP35Detail.IsNull("blnP11DDue"))
                {
                    rcmd.Parameters.Add("@blnP11DDue", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnP11DDue", SqlDbType.Bit).Value = vdrP35Detail.blnP11DDue;
                }
                if (vdrP35Detail.IsNull("blnServicePayments"))
                {
                    rcmd.Parameters.Add("@blnServicePayments", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnServicePayments", SqlDbType.Bit).Value = vdrP35Detail.blnServicePayments;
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

            // InsertRow and UpdateRow in clsDALP35Detail ignore this return value and rely on
            // exceptions instead.
            return blnFunctionOK;
        }
    }
}
