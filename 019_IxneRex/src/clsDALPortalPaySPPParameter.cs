/*
 * Copies the columns of one PortalPaySPP row into named parameters on a stored-procedure command
 * supplied by the caller, adding the row key only for updates. Each column is tested first, and a
 * null is replaced with a fixed fallback: 0 for keys, 0.0 for the amount, false for the flag, an
 * empty string for the reason and clsDefaultColumnValues.dtm_DEFAULT_VALUE for both dates. As a
 * result no parameter carries DBNull. The method returns true unless an exception occurs, and it
 * rethrows any exception it catches.
 */
using System;
using System.Data;
using System.Data.OleDb;
using System.Data.SqlClient;

namespace IxneRex
{
    internal class clsDALPortalPaySPPParameter
    {
        /// <summary>
        /// Parameters are added to rcmd in place, so it should be called once per command. A second
        /// call would add every name again.
        /// </summary>
        public bool SetParameter(ref System.Data.SqlClient.SqlCommand rcmd, IxneRex.Datasets.Standard.dstPortalPaySPP.tblPortalPaySPPRow vdrPortalPaySPP, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnSuccess = true;

            try
            {
                // Only Update sends @lngWPK, taken from lngWPKPortalPaySPP; any other operation
                // value adds no key.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngWPK", SqlDbType.BigInt).Value = vdrPortalPaySPP.lngWPKPortalPaySPP;
                }

                // Each IsNull check comes before the typed property because reading a DBNull
                // column through a typed row throws by default.
                if (vdrPortalPaySPP.IsNull("lngWFKPortalPay"))
                {
                    rcmd.Parameters.Add("@lngWFKPortalPay", SqlDbType.BigInt).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngWFKPortalPay", SqlDbType.BigInt).Value = vdrPortalPaySPP.lngWFKPortalPay;
                }

                // lngFKPay is sent as SqlDbType.Int, while the other keys in this method are
                // BigInt.
                if (vdrPortalPaySPP.IsNull("lngFKPay"))
                {
                    rcmd.Parameters.Add("@lngFKPay", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPay", SqlDbType.Int).Value = vdrPortalPaySPP.lngFKPay;
                }

                // A null start or end date is sent as the shared default constant, so the
                // procedure receives that constant rather than a database null.
                if (vdrPortalPaySPP.IsNull("dtmSPPStartDate"))
                {
                    rcmd.Parameters.Add("@dtmSPPStartDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmSPPStartDate", SqlDbType.DateTime).Value = vdrPortalPaySPP.dtmSPPStartDate;
                }

                if (vdrPortalPaySPP.IsNull("dtmSPPEndDate"))
                {
                    rcmd.Parameters.Add("@dtmSPPEndDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmSPPEndDate", SqlDbType.DateTime).Value = vdrPortalPaySPP.dtmSPPEndDate;
                }

                // SqlDbType.Float is SQL Server's 8-byte float and matches a double. Example: a
                // row with a null amount sends 0.0, which cannot be told apart from a real zero
                // amount.
                if (vdrPortalPaySPP.IsNull("dblSPPAmount"))
                {
                    rcmd.Parameters.Add("@dblSPPAmount", SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblSPPAmount", SqlDbType.Float).Value = vdrPortalPaySPP.dblSPPAmount;
                }

                // A null not-due flag is sent as false, the same as an explicit false.
                if (vdrPortalPaySPP.IsNull("blnSPPNotDue"))
                {
                    rcmd.Parameters.Add("@blnSPPNotDue", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnSPPNotDue", SqlDbType.Bit).Value = vdrPortalPaySPP.blnSPPNotDue;
                }

                if (vdrPortalPaySPP.IsNull("strSPPNotDueReason"))
                {
                    // This text goes out as VarChar, not NVarChar, and a null reason becomes an
                    // empty string.
                    rcmd.Parameters.Add("@strSPPNotDueReason", SqlDbType.VarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strSPPNotDueReason", SqlDbType.VarChar).Value = vdrPortalPaySPP.strSPPNotDueReason;
                }
                if (vdrPortalPaySPP.IsNull("lngWFKPortalRegistration"))
                {
                    rcmd.Parameters.Add("@lngWFKPortalRegistration", SqlDbType.BigInt).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngWFKPortalRegistration", SqlDbType.BigInt).Value = vdrPortalPaySPP.lngWFKPortalRegistration;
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
            return blnSuccess;
        }
    }
}
