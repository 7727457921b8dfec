/* ****************************************************************************
 * SYSTEM:          TALMEVIK Portal
 * MODULE NAME:     clsDALPortalPaymentSourceParameter.cs
 * DESCRIPTION:     Handle the data setting of SQL parameters for data access 
 *                  layer : tblPortalPaymentSource table
 * GENERATED:       20/03/2013, 14:18:09
 * **************************************************************************** */

using System;
using System.Data.SqlClient;
using IxneRex;
using IxneRex.Datasets.Standard;

namespace IxneRex
{
    /// <summary>
    /// Fills a SqlCommand's parameters from one tblPortalPaymentSource dataset row, using the same
    /// pattern as the pay-holiday parameter class. SetParameter adds the key first for Update, then
    /// five column parameters in a fixed order, substituting 0 or an empty string for nulls. It
    /// keeps no state between calls, and any exception is rethrown to the caller.
    /// </summary>
    class clsDALPortalPaymentSourceParameter
    {
        /* ****************************************************************************
         * ROUTINE:         SetParameter
         * DESCRIPTION:     Set the SQL parameter of the data row for inserting/ updating
         *                    purposes
         * PARAMETERS
         *   rcmd                 The SQL command to pass the reference to the database
         *   vdrPortalPaymentSource   The data row of the dataset
         *   venmSQLOperation               The SQL operation to carry out
         * RETURNS          Boolean    
         *   True:   Normal return
         *   False:  Failed somewhere
         * GENERATED:           20/03/2013, 14:18:09
         * ************************************************************************** */
        public Boolean SetParameter(ref SqlCommand rcmd,
                                dstPortalPaymentSource.tblPortalPaymentSourceRow vdrPortalPaymentSource,
                                clsEnum.enmSQLOperation venmSQLOperation)
        {
            Boolean blnSuccess = true;
            try
            {
                // Here the key is bound as @lngWPK, a different name from @lngPK in the
                // pay-holiday class, so update command text must use this name. Example: an Update
                // adds 6 parameters and any other operation adds 5.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngWPK", System.Data.SqlDbType.BigInt).Value = vdrPortalPaymentSource.lngWPKPortalPaymentSource;
                }

                // lngPKPaymentSource is an ordinary column of the row, not the key bound above. It
                // is sent as Int, and a null becomes 0.
                if (!vdrPortalPaymentSource.IsNull("lngPKPaymentSource"))
                {
                    rcmd.Parameters.Add("@lngPKPaymentSource", System.Data.SqlDbType.Int).Value = vdrPortalPaymentSource.lngPKPaymentSource;
                }
                else
                {
                    rcmd.Parameters.Add("@lngPKPaymentSource", System.Data.SqlDbType.Int).Value = 0;
                }

                if (!vdrPortalPaymentSource.IsNull("lngWFKPortalCompany"))
                {
                    rcmd.Parameters.Add("@lngWFKPortalCompany", System.Data.SqlDbType.BigInt).Value = vdrPortalPaymentSource.lngWFKPortalCompany;
                }
                else
                {
                    rcmd.Parameters.Add("@lngWFKPortalCompany", System.Data.SqlDbType.BigInt).Value = 0;
                }

                if (!vdrPortalPaymentSource.IsNull("lngFKCompany"))
                {
                    rcmd.Parameters.Add("@lngFKCompany", System.Data.SqlDbType.Int).Value = vdrPortalPaymentSource.lngFKCompany;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKCompany", System.Data.SqlDbType.Int).Value = 0;
                }

                // A null string is sent as an empty NVarChar. No size is given, so SqlClient
                // infers the size from the length of the value.
                if (!vdrPortalPaymentSource.IsNull("strPaymentSource"))
                {
                    rcmd.Parameters.Add("@strPaymentSource", System.Data.SqlDbType.NVarChar).Value = vdrPortalPaymentSource.strPaymentSource;
                }
                else
                {
                    rcmd.Parameters.Add("@strPaymentSource", System.Data.SqlDbType.NVarChar).Value = (String)"";
                }

                // A null registration key becomes 0, the same as in the pay-holiday parameters.
                if (!vdrPortalPaymentSource.IsNull("lngWFKPortalRegistration"))
                {
                    rcmd.Parameters.Add("@lngWFKPortalRegistration", System.Data.SqlDbType.BigInt).Value = vdrPortalPaymentSource.lngWFKPortalRegistration;
                }
                else
                {
                    rcmd.Parameters.Add("@lngWFKPortalRegistration", System.Data.SqlDbType.BigInt).Value = 0;
                }
            }

            catch (SqlException ex)
            {
                // Sets the flag and then rethrows, so callers see the exception and never a false
                // return.
                blnSuccess = false;
                throw ex;
            }

            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }
            // Always true when reached.
            return blnSuccess;
        }   //Function
    }   //clsDALPortalPaymentSourceParameter
}   //IxneRex
