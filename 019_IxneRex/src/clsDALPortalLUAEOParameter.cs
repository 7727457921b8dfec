/*
 * Copies the columns of one tblPortalLUAEO row into named parameters on a SqlCommand that the
 * caller creates and later executes. SetParameter adds @lngWPK only for an Update, then adds one
 * parameter per column. A null column becomes 0, an empty string or false, so these parameters
 * never carry DBNull. Exceptions are rethrown to the caller.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Data.Common;

using IxneRex.Datasets.Standard;


namespace IxneRex
{
    class clsDALPortalLUAEOParameter
    {
        #region Methods

        /// <summary>
        /// This method returns true whenever it returns at all, because each catch sets false and
        /// then rethrows. Callers learn of a failure only through the exception.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, 
                                dstPortalLUAEO.tblPortalLUAEORow vdrPortalLUAEO,
                                clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnRetValue = true;
            try
            {
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngWPK", SqlDbType.BigInt).Value = vdrPortalLUAEO.lngWPKPortalLUAEO;
                }
                
                // IsNull looks the column up by name in the row's table. A name the typed table
                // lacks throws an exception rather than counting as null.
                if (vdrPortalLUAEO.IsNull("lngPKPortalLUAEO"))
                {
                    rcmd.Parameters.Add("@lngPKPortalLUAEO", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngPKPortalLUAEO", SqlDbType.Int).Value = vdrPortalLUAEO.lngPKPortalLUAEO;
                }
                
                if (vdrPortalLUAEO.IsNull("lngSortOrder"))
                {
                    rcmd.Parameters.Add("@lngSortOrder", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngSortOrder", SqlDbType.Int).Value = vdrPortalLUAEO.lngSortOrder;
                }
                
                if (vdrPortalLUAEO.IsNull("strDescription"))
                {
                    rcmd.Parameters.Add("@strDescription", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strDescription", SqlDbType.NVarChar).Value = vdrPortalLUAEO.strDescription;
                }
                
                if (vdrPortalLUAEO.IsNull("blnCFDeficit"))
                {
                    rcmd.Parameters.Add("@blnCFDeficit", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnCFDeficit", SqlDbType.Bit).Value = vdrPortalLUAEO.blnCFDeficit;
                }

            }
            catch (SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRetValue = false;
                throw e;
            }

            return blnRetValue;
        }
        
        #endregion
    }
}
