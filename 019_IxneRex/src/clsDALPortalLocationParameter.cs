/*
 * Copies one location row's column values into named parameters on a stored-procedure command that
 * the caller has already built, so the caller only needs to set the connection and execute. A null
 * column is sent as 0 or an empty string instead of DBNull, so none of these parameters reaches
 * the procedure as a database null. The operation argument decides whether the row key is added.
 * The method returns true whenever no exception occurs and rethrows any exception it catches.
 */
using System;
using System.Data;
using System.Data.OleDb;
using System.Data.SqlClient;

namespace IxneRex
{
    internal class clsDALPortalLocationParameter
    {
        /// <summary>
        /// Parameters are added to rcmd in place. Calling this twice on the same command would add
        /// each name a second time, so it should run once per command.
        /// </summary>
        public bool SetParameter(ref System.Data.SqlClient.SqlCommand rcmd, IxneRex.Datasets.Standard.dstPortalLocation.tblPortalLocationRow vdrPortalLocation, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnSuccess = true;

            try
            {
                // Only Update adds @lngWPK, which is read from lngWPKPortalLocation. Insert or any
                // other operation value leaves the key off, so the procedure receives it only when
                // updating.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngWPK", SqlDbType.BigInt).Value = vdrPortalLocation.lngWPKPortalLocation;
                }

                // A typed-row property throws by default when its column holds DBNull, so every
                // column is tested with IsNull before it is read. This key goes out as
                // SqlDbType.Int, unlike the BigInt foreign keys below, and a null key becomes 0.
                if (vdrPortalLocation.IsNull("lngPKPortalLocation"))
                {
                    rcmd.Parameters.Add("@lngPKPortalLocation", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngPKPortalLocation", SqlDbType.Int).Value = vdrPortalLocation.lngPKPortalLocation;
                }

                if (vdrPortalLocation.IsNull("lngWFKPortalCompany"))
                {
                    rcmd.Parameters.Add("@lngWFKPortalCompany", SqlDbType.BigInt).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngWFKPortalCompany", SqlDbType.BigInt).Value = vdrPortalLocation.lngWFKPortalCompany;
                }

                // A null text column is sent as an empty string. For example, a row with no
                // location name sends @strLocationName = "", which the procedure cannot tell apart
                // from a name that really is blank.
                if (vdrPortalLocation.IsNull("strLocationName"))
                {
                    rcmd.Parameters.Add("@strLocationName", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strLocationName", SqlDbType.NVarChar).Value = vdrPortalLocation.strLocationName;
                }

                if (vdrPortalLocation.IsNull("strShortCode"))
                {
                    rcmd.Parameters.Add("@strShortCode", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strShortCode", SqlDbType.NVarChar).Value = vdrPortalLocation.strShortCode;
                }

                if (vdrPortalLocation.IsNull("strLocationGLCode"))
                {
                    rcmd.Parameters.Add("@strLocationGLCode", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strLocationGLCode", SqlDbType.NVarChar).Value = vdrPortalLocation.strLocationGLCode;
                }
                // A null registration key is sent as 0 under BigInt, the same way as
                // @lngWFKPortalCompany.
                if (vdrPortalLocation.IsNull("lngWFKPortalRegistration"))
                {
                    rcmd.Parameters.Add("@lngWFKPortalRegistration", SqlDbType.BigInt).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngWFKPortalRegistration", SqlDbType.BigInt).Value = vdrPortalLocation.lngWFKPortalRegistration;
                }
            }
            catch (System.Data.SqlClient.SqlException sqlErr)
            {
                blnSuccess = false;
                throw sqlErr;
            }
            catch (System.Exception Err)
            {
                blnSuccess = false;
                throw Err;
            }
            // This is reached only when every Add succeeded, so a caller receives either true or
            // an exception.
            return blnSuccess;
        }
    }
}
