/*
 * Copies the fields of one payment source row into named parameters on a command supplied by the
 * caller, so the same row can drive either an insert or an update. The primary key parameter is
 * added only for updates. Each nullable column is replaced by an empty string for text or zero for
 * integers, so every parameter gets a non-null value. The caller owns the command and its text;
 * this class only adds parameters to it.
 */
using System;
using System.Data.SqlClient;
using System.Data;

using BELNETIX;

namespace BELNETIX
{
    class clsDALPaymentSourceParameter
    {
        /// <summary>
        /// Returns true whenever it returns at all, because both catch blocks rethrow; any failure
        /// reaches the caller as an exception, never as false.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstPaymentSource.tblPaymentSourceRow vdrPaymentSource, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool flgSuccess = true;

            try
            {
                // Only an Update adds @lngPK. An Insert call adds six parameters and an Update
                // call adds seven, with the key added first.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrPaymentSource.lngPKPaymentSource;
                }

                // IsNull is checked before each typed property is read, because reading a null
                // column through a typed dataset property throws StrongTypingException.
                if (vdrPaymentSource.IsNull("strPaymentSource"))
                {
                    rcmd.Parameters.Add("@strPaymentSource", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strPaymentSource", SqlDbType.NVarChar).Value = vdrPaymentSource.strPaymentSource;
                }

                if (vdrPaymentSource.IsNull("lngFKCompany"))
                {
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vdrPaymentSource.lngFKCompany;
                }

                if (vdrPaymentSource.IsNull("strNESTPaymentSourceReference"))
                {
                    rcmd.Parameters.Add("@strNESTPaymentSourceReference", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strNESTPaymentSourceReference", SqlDbType.NVarChar).Value = vdrPaymentSource.strNESTPaymentSourceReference;
                }

                if (vdrPaymentSource.IsNull("lngWPKPortalPaymentSource"))
                {
                    rcmd.Parameters.Add("@lngWPKPortalPaymentSource", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngWPKPortalPaymentSource", SqlDbType.Int).Value = vdrPaymentSource.lngWPKPortalPaymentSource;
                }

                if (vdrPaymentSource.IsNull("lngWFKCompany"))
                {
                    rcmd.Parameters.Add("@lngWFKCompany", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngWFKCompany", SqlDbType.Int).Value = vdrPaymentSource.lngWFKCompany;
                }

                if (vdrPaymentSource.IsNull("lngenmPortalStatus"))
                {
                    rcmd.Parameters.Add("@lngenmPortalStatus", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmPortalStatus", SqlDbType.Int).Value = vdrPaymentSource.lngenmPortalStatus;
                }
            }
            catch (SqlException ex)
            {
                flgSuccess = false;
                throw;
            }
            catch (Exception ex)
            {
                flgSuccess = false;
                throw;
            }

            return flgSuccess;
        }

    }
}
