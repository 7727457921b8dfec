/*
 * Runs caller-supplied SQL text, with zero or more parameters, through clsDALDynamicSQL and
 * returns its bool result.
 */
using BELNETIX;
using System;
using System.Data;
using System.Data.SqlClient;

namespace CALDATIX
{
    public class clsDynamicSQL
    {
        public bool GetDynamicSQL(ref DataTable rdtDynamicSQL, string vstrSQL, params SqlParameter[] vobjParameters)
        {
            // declare output variable
            bool _blnReturn = true;

            clsDALDynamicSQL _clsDALDynamicSQL = new clsDALDynamicSQL();

            try
            {
                _blnReturn = _clsDALDynamicSQL.SelectRows(ref rdtDynamicSQL, vstrSQL, vobjParameters);
            }
            catch (SqlException)
            {
                _blnReturn = false;

                // A bare throw rethrows the original exception with its stack trace intact.
                throw;
            }
            catch (Exception)
            {
                _blnReturn = false;

                throw;
            }

            // return output variable
            return _blnReturn;
        }
    }
}
