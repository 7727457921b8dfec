/*
 * Copies the columns of one user row into named SqlCommand parameters for an insert or update
 * procedure. For each column it sends either the row's value or a fixed fallback when the cell is
 * null. The caller owns the command and executes it afterwards; this method only adds parameters.
 * The parameters are bound by name, so the order in which they are added does not matter to the
 * procedure.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
    /// <summary>
    /// Fills the tblUser procedure parameters from one typed row. A null column is sent as
    /// 0, an empty string, false or the default date, never as DBNull.
    /// </summary>
    internal class clsDALUserParameter
    {
        /// <summary>
        /// Returns true once all parameters are added; failures are thrown.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstUser.tblUserRow vdrUser, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnFunctionOK = true;
            try
            {
                // Only Update sends the key; the insert procedure does not declare @lngPK.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // The key is read from lngPKUser without an IsNull guard, so an update needs a
                    // row whose key column is filled.
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrUser.lngPKUser;
                }
                // Each column is tested by name before its typed property is read, so a null cell
                // never reaches the property getter. As a result, a foreign key of 0 at the
                // database means either a stored 0 or no value.
                if (vdrUser.IsNull("lngFKCompany"))
                {
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vdrUser.lngFKCompany;
                }
                if (vdrUser.IsNull("lngFKCurrentSection"))
                {
                    rcmd.Parameters.Add("@lngFKCurrentSection", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKCurrentSection", SqlDbType.Int).Value = vdrUser.lngFKCurrentSection;
                }
                if (vdrUser.IsNull("lngFKEmployee"))
                {
                    rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = vdrUser.lngFKEmployee;
                }
                if (vdrUser.IsNull("blnSupervisor"))
                {
                    // Bit parameter. A null supervisor flag is sent as false, so the procedure
                    // cannot tell an unset flag from a false one.
                    rcmd.Parameters.Add("@blnSupervisor", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnSupervisor", SqlDbType.Bit).Value = vdrUser.blnSupervisor;
                }
                if (vdrUser.IsNull("strUserName"))
                {
                    // No size is given for NVarChar, so SqlClient takes it from the value's
                    // length; a null name becomes a zero-length string.
                    rcmd.Parameters.Add("@strUserName", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strUserName", SqlDbType.NVarChar).Value = vdrUser.strUserName;
                }
                if (vdrUser.IsNull("strFirstName"))
                {
                    rcmd.Parameters.Add("@strFirstName", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strFirstName", SqlDbType.NVarChar).Value = vdrUser.strFirstName;
                }
                if (vdrUser.IsNull("strLastName"))
                {
                    rcmd.Parameters.Add("@strLastName", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strLastName", SqlDbType.NVarChar).Value = vdrUser.strLastName;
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

            // Reached only when every Add succeeded, so the method returns true or throws, never
            // false.
            return blnFunctionOK;
        }
    }
}
