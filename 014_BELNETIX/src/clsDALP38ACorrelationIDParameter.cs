/*
 * Fills a SqlCommand's parameters from one typed P38ACorrelationID row before an insert or update
 * procedure runs. For updates the primary key is added first as @lngPK. A null string column is
 * sent as an empty string and a null blnBlank as false, so the procedure never receives NULL for
 * these four values.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
    internal class clsDALP38ACorrelationIDParameter
    {
        /// <summary>
        /// Adds the parameters to rcmd in place and returns true unless something throws; the
        /// caller executes the command afterwards.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstP38ACorrelationID.tblP38ACorrelationIDRow vdrP38ACorrelationID, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnFunctionOK = true;
            try
            {
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrP38ACorrelationID.lngPKP38ACorrelationID;                    
                }
                // IsNull is tested by column name first, since a typed row property throws
                // StrongTypingException when the column holds DBNull. Each name given to IsNull
                // must match a column of the DataTable exactly.
                if (vdrP38ACorrelationID.IsNull("strEOYP38ACorreleationID"))
                {
                    // NVarChar is given no size here, so SqlClient infers it from the value's
                    // length; an empty string stands for a missing value.
                    rcmd.Parameters.Add("@strEOYP38ACorreleationID", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strEOYP38ACorreleationID", SqlDbType.NVarChar).Value = vdrP38ACorrelationID.strEOYP38ACorreleationID;
                }
                if (vdrP38ACorrelationID.IsNull("strEOYP38AStatus"))
                {
                    rcmd.Parameters.Add("@strEOYP38AStatus", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strEOYP38AStatus", SqlDbType.NVarChar).Value = vdrP38ACorrelationID.strEOYP38AStatus;
                }
                if (vdrP38ACorrelationID.IsNull("strEOYP38AError"))
                {
                    rcmd.Parameters.Add("@strEOYP38AError", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strEOYP38AError", SqlDbType.NVarChar).Value = vdrP38ACorrelationID.strEOYP38AError;
                }
                // A null flag is sent as false, so the database cannot tell an unset flag from a
                // false one.
                if (vdrP38ACorrelationID.IsNull("blnBlank"))
                {
                    rcmd.Parameters.Add("@blnBlank", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnBlank", SqlDbType.Bit).Value = vdrP38ACorrelationID.blnBlank;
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
            finally
            {
            }

            return blnFunctionOK;

        }
    }
}
