/*
 * Copies one portal user row into the named parameters of a SQL command, so the caller can run an
 * insert or an update with it. The key parameter @lngWPK is added only for an update. Every other
 * column gets its own parameter, and a null column is replaced by a fixed default instead of its
 * value: 0 for the numeric columns, an empty string for the text columns, and a shared default
 * date for the creation time. Any exception is passed back to the caller, so when the method
 * returns at all, it returns true.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace IxneRex
{
  /// <summary>
  /// Holds no state; each call works only on the command and row passed to it.
  /// </summary>
  internal class clsDALPortalUserParameter
  {
    #region SetParameters

    /// <summary>
    /// Only the command's Parameters collection is changed, and parameters are appended to it, so a
    /// second call on the same command adds every name again.
    /// </summary>
    public Boolean SetParameter(ref System.Data.SqlClient.SqlCommand rcmd,
                                IxneRex.Datasets.Standard.dstPortalUser.tblPortalUserRow vdrPortalUser,
                                clsEnum.enmSQLOperation venmSQLOperation)
    {
      Boolean lblnSetParamOK = true;
      try
      {
        // An insert gets no key parameter, so the insert statement must not expect @lngWPK; for an
        // update the row's lngWPKPortalUser becomes the key, e.g. 42 gives @lngWPK = 42.
        if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
        {
          rcmd.Parameters.Add("@lngWPK",
                              System.Data.SqlDbType.BigInt).Value = vdrPortalUser.lngWPKPortalUser;
        }
        // Each column is tested with IsNull by name before its typed property is read, because a
        // typed dataset row throws when the typed property of a null column is read; a row with no
        // registration link sends @lngWFKPortalRegistration = 0.
        if (vdrPortalUser.IsNull("lngWFKPortalRegistration"))
        {
          rcmd.Parameters.Add("@lngWFKPortalRegistration",
                              System.Data.SqlDbType.BigInt).Value = 0;
        }
        else
        {
          rcmd.Parameters.Add("@lngWFKPortalRegistration",
                              System.Data.SqlDbType.BigInt).Value = vdrPortalUser.lngWFKPortalRegistration;
        }
        // A null text column is sent as an empty string, so the statement sees "" rather than a
        // database null, e.g. a row without an email address gives @strEmailAddress = "".
        if (vdrPortalUser.IsNull("strEmailAddress"))
        {
          rcmd.Parameters.Add("@strEmailAddress",
                              System.Data.SqlDbType.NVarChar).Value = "";
        }
        else
        {
          rcmd.Parameters.Add("@strEmailAddress",
                              System.Data.SqlDbType.NVarChar).Value = vdrPortalUser.strEmailAddress;
        }
        if (vdrPortalUser.IsNull("strPassword"))
        {
          rcmd.Parameters.Add("@strPassword",
                              System.Data.SqlDbType.NVarChar).Value = "";
        }
        else
        {
          rcmd.Parameters.Add("@strPassword",
                              System.Data.SqlDbType.NVarChar).Value = vdrPortalUser.strPassword;
        }
        if (vdrPortalUser.IsNull("strMobileNumber"))
        {
          rcmd.Parameters.Add("@strMobileNumber",
                              System.Data.SqlDbType.NVarChar).Value = "";
        }
        else
        {
          rcmd.Parameters.Add("@strMobileNumber",
                              System.Data.SqlDbType.NVarChar).Value = vdrPortalUser.strMobileNumber;
        }
        if (vdrPortalUser.IsNull("strEmailConfirmationHash"))
        {
          rcmd.Parameters.Add("@strEmailConfirmationHash",
                              System.Data.SqlDbType.NVarChar).Value = "";
        }
        else
        {
          rcmd.Parameters.Add("@strEmailConfirmationHash",
                              System.Data.SqlDbType.NVarChar).Value = vdrPortalUser.strEmailConfirmationHash;
        }
        // lngEmailConfirmed, lngenmRole and lngenmContactType are sent as Int, while the two key
        // columns above are sent as BigInt.
        if (vdrPortalUser.IsNull("lngEmailConfirmed"))
        {
          rcmd.Parameters.Add("@lngEmailConfirmed",
                              System.Data.SqlDbType.Int).Value = 0;
        }
        else
        {
          rcmd.Parameters.Add("@lngEmailConfirmed",
                              System.Data.SqlDbType.Int).Value = vdrPortalUser.lngEmailConfirmed;
        }
        if (vdrPortalUser.IsNull("strForename"))
        {
          rcmd.Parameters.Add("@strForename",
                              System.Data.SqlDbType.NVarChar).Value = "";
        }
        else
        {
          rcmd.Parameters.Add("@strForename",
                              System.Data.SqlDbType.NVarChar).Value = vdrPortalUser.strForename;
        }
        if (vdrPortalUser.IsNull("strSurname"))
        {
          rcmd.Parameters.Add("@strSurname",
                              System.Data.SqlDbType.NVarChar).Value = "";
        }
        else
        {
          rcmd.Parameters.Add("@strSurname",
                              System.Data.SqlDbType.NVarChar).Value = vdrPortalUser.strSurname;
        }
        if (vdrPortalUser.IsNull("strSessionToken"))
        {
          rcmd.Parameters.Add("@strSessionToken",
                              System.Data.SqlDbType.NVarChar).Value = "";
        }
        else
        {
          rcmd.Parameters.Add("@strSessionToken",
                              System.Data.SqlDbType.NVarChar).Value = vdrPortalUser.strSessionToken;
        }
        if (vdrPortalUser.IsNull("lngenmRole"))
        {
          rcmd.Parameters.Add("@lngenmRole",
                              System.Data.SqlDbType.Int).Value = 0;
        }
        else
        {
          rcmd.Parameters.Add("@lngenmRole",
                              System.Data.SqlDbType.Int).Value = vdrPortalUser.lngenmRole;
        }
        // A null creation time takes its value from clsDefaultColumnValues.dtm_DEFAULT_VALUE, so
        // the stored date comes from that shared field rather than from the row.
        if (vdrPortalUser.IsNull("dtmCreated"))
        {
          rcmd.Parameters.Add("@dtmCreated",
                              System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
        }
        else
        {
          rcmd.Parameters.Add("@dtmCreated",
                              System.Data.SqlDbType.DateTime).Value = vdrPortalUser.dtmCreated;
        }
        if (vdrPortalUser.IsNull("lngenmContactType"))
        {
          rcmd.Parameters.Add("@lngenmContactType",
                              System.Data.SqlDbType.Int).Value = 0;
        }
        else
        {
          rcmd.Parameters.Add("@lngenmContactType",
                              System.Data.SqlDbType.Int).Value = vdrPortalUser.lngenmContactType;
        }  
      }
      #region catch
      catch (SqlException sqlexception)
      {
        lblnSetParamOK = false;
        // Rethrowing with "throw sqlexception" resets the stack trace to this method.
        throw sqlexception;
      }
      catch (Exception ex)
      {
        lblnSetParamOK = false;
        throw ex;
      }
      // This line is reached only when every parameter was added without an exception, so the
      // value returned here is true.
      return lblnSetParamOK;
      #endregion
    }

    #endregion
  }
}
