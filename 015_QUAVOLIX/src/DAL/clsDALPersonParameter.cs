/*
 * Builds the tblPerson stored-procedure parameters from one typed row. clsDALPerson.InsertRow
 * creates the command, passes it here with Insert, then attaches the connection and executes it.
 * Parameters are added in a fixed order: the key on Update, then company, title and contact type.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using QUAVOLIX.Datasets.Standard;

namespace QUAVOLIX
{
    /// <summary>
    /// Fills the tblPerson procedure parameters from one typed row. A null column is sent as
    /// 0, an empty string, false or the default date, never as DBNull.
    /// </summary>
    internal class clsDALPersonParameter
    {
        public bool SetParameter(ref SqlCommand rcmd, dstPerson.tblPersonRow vdrPerson, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnFunctionOK = true;
            try
            {
                // Only Update sends the key; the insert procedure does not declare @lngPK.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrPerson.lngPKPerson;
                }
                // IsNull takes the column name as a string, so it must match the typed table's
                // column exactly.
                if (vdrPerson.IsNull("lngFKCompany"))
                {
                    // The row's lngFKCompany column is sent under the parameter name
                    // @lngFKLUCompany.
                    rcmd.Parameters.Add("@lngFKLUCompany", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUCompany", SqlDbType.Int).Value = vdrPerson.lngFKCompany;
                }
                if (vdrPerson.IsNull("lngFKLUTitle"))
                {
                    rcmd.Parameters.Add("@lngFKLUTitle", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUTitle", SqlDbType.Int).Value = vdrPerson.lngFKLUTitle;
                }
                // A null contact type and a stored 0 both arrive as 0, so the procedure cannot
                // tell them apart.
                if (vdrPerson.IsNull("lngenmContactType"))
                {
                    rcmd.Parameters.Add("@lngenmContactType", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmContactType", SqlDbType.Int).Value = vdrPerson.lngenmContactType;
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

            // Reached only when no exception was thrown, so the result is always true; failures
            // reach the caller as the rethrown exception.
            return blnFunctionOK;
        }
    }
}
