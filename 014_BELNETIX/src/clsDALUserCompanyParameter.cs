/*
 * Copies one tblUserCompany row into the parameters of an insert or update stored-procedure
 * command. The order is fixed: the key (update only), the company and user foreign keys, then six
 * permission bits. Each column is tested for null before it is read, so the procedure always
 * receives a value. The command is changed in place; the DAL methods call this once on a freshly
 * created command before executing it.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
    /// <summary>
    /// Fills the tblUserCompany procedure parameters from one typed row. A null column is sent as
    /// 0, an empty string, false or the default date, never as DBNull.
    /// </summary>
    internal class clsDALUserCompanyParameter
    {
        /// <summary>
        /// Returns true once all parameters are added; failures are thrown.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstUserCompany.tblUserCompanyRow vdrUserCompany, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnFunctionOK = true;
            try
            {
                // Only Update sends the key; the insert procedure does not declare @lngPK.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // The key is added first and only here; in Insert mode it is left out
                    // entirely.
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrUserCompany.lngPKUserCompany;
                }
                // IsNull looks the column up by name, so a misnamed column throws
                // ArgumentException, which the catch rethrows. A null foreign key is sent as 0,
                // not NULL, so the procedure cannot tell it apart from a literal key 0.
                if (vdrUserCompany.IsNull("lngFKCompany"))
                {
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vdrUserCompany.lngFKCompany;
                }
                if (vdrUserCompany.IsNull("lngFKUser"))
                {
                    rcmd.Parameters.Add("@lngFKUser", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKUser", SqlDbType.Int).Value = vdrUserCompany.lngFKUser;
                }
                // The six permission flags follow, each defaulting to false when null. For
                // example, a row with only blnCompanyView filled in as true sends true for that
                // flag and false for the other five.
                if (vdrUserCompany.IsNull("blnCompanyEdit"))
                {
                    rcmd.Parameters.Add("@blnCompanyEdit", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnCompanyEdit", SqlDbType.Bit).Value = vdrUserCompany.blnCompanyEdit;
                }
                if (vdrUserCompany.IsNull("blnCompanyView"))
                {
                    rcmd.Parameters.Add("@blnCompanyView", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnCompanyView", SqlDbType.Bit).Value = vdrUserCompany.blnCompanyView;
                }
                if (vdrUserCompany.IsNull("blnEmployeeBackProcess"))
                {
                    rcmd.Parameters.Add("@blnEmployeeBackProcess", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnEmployeeBackProcess", SqlDbType.Bit).Value = vdrUserCompany.blnEmployeeBackProcess;
                }
                if (vdrUserCompany.IsNull("blnEmployeeDelete"))
                {
                    rcmd.Parameters.Add("@blnEmployeeDelete", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnEmployeeDelete", SqlDbType.Bit).Value = vdrUserCompany.blnEmployeeDelete;
                }
                if (vdrUserCompany.IsNull("blnEmployeeEdit"))
                {
                    rcmd.Parameters.Add("@blnEmployeeEdit", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnEmployeeEdit", SqlDbType.Bit).Value = vdrUserCompany.blnEmployeeEdit;
                }
                if (vdrUserCompany.IsNull("blnEmployeeView"))
                {
                    rcmd.Parameters.Add("@blnEmployeeView", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnEmployeeView", SqlDbType.Bit).Value = vdrUserCompany.blnEmployeeView;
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

            // Only ever reached with true, since both catch blocks rethrow.
            return blnFunctionOK;
        }
    }
}
