/*
 * Copies one tblTempBatchInput row onto the caller's SqlCommand as Int parameters for its three
 * foreign keys, plus the primary key only for Update. The caller builds the command, calls
 * SetParameter, then runs it; this method never executes anything.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
    /// <summary>
    /// Fills the tblTempBatchInput procedure parameters from one typed row. A null column is sent as
    /// 0, an empty string, false or the default date, never as DBNull.
    /// </summary>
    internal class clsDALTempBatchInputParameter
    {
        /// <summary>
        /// Parameters are appended, not replaced, so the command should arrive without these names
        /// already present.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstTempBatchInput.tblTempBatchInputRow vdrTempBatchInput, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnFunctionOK = true;
            try
            {
                // Only Update sends the key; the insert procedure does not declare @lngPK.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // For Update this yields four parameters; for any other operation, three.
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrTempBatchInput.lngPKTempBatchInput;
                }
                // Testing IsNull first matters, because reading a typed column that holds DBNull
                // throws StrongTypingException.
                if (vdrTempBatchInput.IsNull("lngFKAdditionDeduction"))
                {
                    // A missing link and a real 0 look the same to the procedure: a row with no
                    // addition/deduction sends @lngFKAdditionDeduction = 0.
                    rcmd.Parameters.Add("@lngFKAdditionDeduction", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKAdditionDeduction", SqlDbType.Int).Value = vdrTempBatchInput.lngFKAdditionDeduction;
                }
                if (vdrTempBatchInput.IsNull("lngFKCompany"))
                {
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vdrTempBatchInput.lngFKCompany;
                }
                if (vdrTempBatchInput.IsNull("lngFKEmployee"))
                {
                    rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = vdrTempBatchInput.lngFKEmployee;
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

            // Any failure leaves through a rethrow, so a normal return is always true.
            return blnFunctionOK;
        }
    }
}
