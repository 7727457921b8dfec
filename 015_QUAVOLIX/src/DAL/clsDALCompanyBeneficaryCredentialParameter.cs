/*
 * Adds the parameters for one company, beneficiary and credential link row to a stored-procedure
 * command: the key on Update, then the three foreign keys in a fixed order. Each column is tested
 * with IsNull before its typed property is read, so a missing link becomes 0 rather than an
 * exception, and the method either returns true or throws.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using QUAVOLIX.Datasets.Standard;

namespace QUAVOLIX
{
    /// <summary>
    /// Fills the tblCompanyBeneficaryCredential procedure parameters from one typed row. A null column is sent as
    /// 0, an empty string, false or the default date, never as DBNull.
    /// </summary>
    internal class clsDALCompanyBeneficaryCredentialParameter
    {
        public bool SetParameter(ref SqlCommand rcmd, dstCompanyBeneficaryCredential.tblCompanyBeneficaryCredentialRow vdrCompanyBeneficaryCredential, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnFunctionOK = true;
            try
            {
                // Only Update sends the key; the insert procedure does not declare @lngPK.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrCompanyBeneficaryCredential.lngPKCompanyBeneficaryCredential;
                }
                // Example: on Update with key 12, lngFKBeneficiary null, lngFKCompany 4 and
                // lngFKCredential 9, the command gets @lngPK = 12, @lngFKBeneficiary = 0,
                // @lngFKCompany = 4 and @lngFKCredential = 9.
                if (vdrCompanyBeneficaryCredential.IsNull("lngFKBeneficiary"))
                {
                    rcmd.Parameters.Add("@lngFKBeneficiary", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKBeneficiary", SqlDbType.Int).Value = vdrCompanyBeneficaryCredential.lngFKBeneficiary;
                }
                if (vdrCompanyBeneficaryCredential.IsNull("lngFKCompany"))
                {
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vdrCompanyBeneficaryCredential.lngFKCompany;
                }
                if (vdrCompanyBeneficaryCredential.IsNull("lngFKCredential"))
                {
                    rcmd.Parameters.Add("@lngFKCredential", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKCredential", SqlDbType.Int).Value = vdrCompanyBeneficaryCredential.lngFKCredential;
                }
            }
            catch (SqlException err)
            {
                // Any failure, such as a column name missing from the row's table, leaves the
                // command holding only the parameters added so far when the exception leaves.
                blnFunctionOK = false;
                throw err;
            }
            catch (Exception err)
            {
                blnFunctionOK = false;
                throw err;
            }

            return blnFunctionOK;
        }
    }
}
