/*
 * Copies the columns of one typed temp-update row into named parameters on a caller-supplied SQL
 * command, so the insert and update commands can share one parameter-building step. The caller
 * creates the command and its SQL text, passes the row and the operation kind, then executes the
 * command itself. An update gets a leading @lngPK key parameter that an insert does not, giving
 * thirteen parameters instead of twelve. Null columns are sent as fixed defaults rather than as
 * database nulls.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using BELNETIX;
using clsEnum = BELNETIX.clsEnum;

namespace BELNETIX
{
    /// <summary>
    /// Holds no state, so one instance can fill any number of commands.
    /// </summary>
    internal class clsDALTempUpdateParameter
    {
        //'#Region Procedures

        //#Region "mthSetParameter"
        /// <summary>
        /// Set the parameter for insert or update instead of repeating it every time
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstTempUpdate.tblTempUpdateRow vdrTempUpdate, clsEnum.enmSQLOperation venmSQLOperation)
        {
            // Stays true on the normal path; a failure leaves the method through an exception, not
            // through a false return value.
            bool SetParameter = true;
            try 
            {
               // Only an update needs the row's key to pick the target record, while an insert
               // sends no key parameter.
               if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                   // Parameters are appended, not replaced, so the command should not already hold
                   // these names when it is passed in.
                   rcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int, 0).Value = vdrTempUpdate.lngPKTempUpdate;
	
                }
                   // Each column is tested with IsNull before its typed property is read, because
                   // a typed dataset property throws on a DBNull cell instead of returning null.
                   if (vdrTempUpdate.IsNull("lngWFKTempUpdate"))
                   {
                       // A null foreign key is sent as 0, so the stored row gets 0 rather than
                       // NULL.
                       rcmd.Parameters.Add("@lngWFKTempUpdate", System.Data.SqlDbType.BigInt, 0).Value = 0;
                   }
                   else
                   {
                       rcmd.Parameters.Add("@lngWFKTempUpdate", System.Data.SqlDbType.BigInt, 0).Value = vdrTempUpdate.lngWFKTempUpdate;
                   }
                   if (vdrTempUpdate.IsNull("lngWPKWebPrimaryKey"))
                   {
                       rcmd.Parameters.Add("@lngWPKWebPrimaryKey", System.Data.SqlDbType.BigInt, 0).Value = 0;
                   }
                   else
                   {
                       rcmd.Parameters.Add("@lngWPKWebPrimaryKey", System.Data.SqlDbType.BigInt, 0).Value = vdrTempUpdate.lngWPKWebPrimaryKey;
                   }
                   if (vdrTempUpdate.IsNull("strTableName"))
                   {
                       // Null text columns are sent as an empty string. For example, a row whose
                       // strTableName is null yields @strTableName = "".
                       rcmd.Parameters.Add("@strTableName", System.Data.SqlDbType.VarChar, 0).Value = "";
                   }
                   else
                   {
                       rcmd.Parameters.Add("@strTableName", System.Data.SqlDbType.VarChar, 0).Value = vdrTempUpdate.strTableName;
                   }
                   if (vdrTempUpdate.IsNull("strFieldName"))
                   {
                       rcmd.Parameters.Add("@strFieldName", System.Data.SqlDbType.VarChar, 0).Value = "";
                   }
                   else
                   {
                       rcmd.Parameters.Add("@strFieldName", System.Data.SqlDbType.VarChar, 0).Value = vdrTempUpdate.strFieldName;
                   }
                   if (vdrTempUpdate.IsNull("strNewValue"))
                   {
                       // Both the old and new values use NText, so long values are not limited by
                       // a VarChar length.
                       rcmd.Parameters.Add("@strNewValue", System.Data.SqlDbType.NText, 0).Value = "";
                   }
                   else
                   {
                       rcmd.Parameters.Add("@strNewValue", System.Data.SqlDbType.NText, 0).Value = vdrTempUpdate.strNewValue;
                   }
                   if (vdrTempUpdate.IsNull("strOldValue"))
                   {
                       rcmd.Parameters.Add("@strOldValue", System.Data.SqlDbType.NText, 0).Value = "";
                   }
                   else
                   {
                       rcmd.Parameters.Add("@strOldValue", System.Data.SqlDbType.NText, 0).Value = vdrTempUpdate.strOldValue;
                   }
                   if (vdrTempUpdate.IsNull("strCreatedByUser"))
                   {
                       rcmd.Parameters.Add("@strCreatedByUser", System.Data.SqlDbType.VarChar, 0).Value = "";
                   }
                   else
                   {
                       rcmd.Parameters.Add("@strCreatedByUser", System.Data.SqlDbType.VarChar, 0).Value = vdrTempUpdate.strCreatedByUser;
                   }
                   if (vdrTempUpdate.IsNull("dtmCreated"))
                   {
                       // A null creation time takes the shared default date from
                       // clsDefaultColumnValues instead of a database null.
                       rcmd.Parameters.Add("@dtmCreated", System.Data.SqlDbType.DateTime, 0).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                   }
                   else
                   {
                       rcmd.Parameters.Add("@dtmCreated", System.Data.SqlDbType.DateTime, 0).Value = vdrTempUpdate.dtmCreated;
                   }
                   // The three state columns each fall back to 0 when null, so the command always
                   // carries an integer for every state.
                   if (vdrTempUpdate.IsNull("lngenmRowState"))
                   {
                       rcmd.Parameters.Add("@lngenmRowState", System.Data.SqlDbType.Int, 0).Value = 0;
                   }
                   else
                   {
                       rcmd.Parameters.Add("@lngenmRowState", System.Data.SqlDbType.Int, 0).Value = vdrTempUpdate.lngenmRowState;
                   }
                   if (vdrTempUpdate.IsNull("strDataType"))
                   {
                       rcmd.Parameters.Add("@strDataType", System.Data.SqlDbType.VarChar, 0).Value = "";
                   }
                   else
                   {
                       rcmd.Parameters.Add("@strDataType", System.Data.SqlDbType.VarChar, 0).Value = vdrTempUpdate.strDataType;
                   }
                   if (vdrTempUpdate.IsNull("lngenmUpdateState"))
                   {
                       rcmd.Parameters.Add("@lngenmUpdateState", System.Data.SqlDbType.Int, 0).Value = 0;
                   }
                   else
                   {
                       rcmd.Parameters.Add("@lngenmUpdateState", System.Data.SqlDbType.Int, 0).Value = vdrTempUpdate.lngenmUpdateState;
                   }
                   if (vdrTempUpdate.IsNull("lngenmProcessState"))
                   {
                       rcmd.Parameters.Add("@lngenmProcessState", System.Data.SqlDbType.Int, 0).Value = 0;
                   }
                   else
                   {
                       rcmd.Parameters.Add("@lngenmProcessState", System.Data.SqlDbType.Int, 0).Value = vdrTempUpdate.lngenmProcessState;
                   }
            }
            catch (SqlException sqlex)
            {
                // The flag is cleared, but the rethrow on the next line means the caller sees the
                // exception rather than this value.
                SetParameter = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                SetParameter = false;
                throw ex;
            }

            // Reached only when every parameter was added without an exception.
            return SetParameter;
        }//'#End Region
    }
}
