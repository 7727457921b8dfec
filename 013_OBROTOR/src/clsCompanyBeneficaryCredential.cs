/*
 * Inserts tblCompanyBeneficaryCredential rows after validation: the data layer is called only when
 * the validator returns true, and its result becomes the return value. Exceptions are rethrown to
 * the caller.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    /// <summary>
    /// Business class of tblCompanyBeneficaryCredential in the target (2016/17) database: inserts validated rows
    /// through QUAVOLIX.clsDALCompanyBeneficaryCredential. Exceptions are rethrown.
    /// </summary>
    public class clsCompanyBeneficaryCredential
    {
		public bool InsertRow(
			                           dstCompanyBeneficaryCredential.tblCompanyBeneficaryCredentialRow vdrCompanyBeneficaryCredential, 
			                           ref int rintPKRowJustInserted, 
			                           ref System.Collections.Generic.List<clsBLLMessage> rlsBLLError)
		{
			bool lblnReturnValue = true;
			try
			{
				// Both helpers are built inside the try block, so a failure while constructing
				// them is rethrown like any other exception.
				clsDALCompanyBeneficaryCredential lobjDALCompanyBeneficaryCredential = new clsDALCompanyBeneficaryCredential();
				clsCompanyBeneficaryCredentialValidate lobjValidate = new clsCompanyBeneficaryCredentialValidate();
				// A list that already holds messages fails validation; the key argument then stays
				// as passed and false is returned.
				if (lobjValidate.ValidateCompanyBeneficaryCredential(vdrCompanyBeneficaryCredential, ref rlsBLLError))
				{
					lblnReturnValue = lobjDALCompanyBeneficaryCredential.InsertRow(vdrCompanyBeneficaryCredential, ref rintPKRowJustInserted);
				}
				else
				{
					lblnReturnValue = false;
				}
			}
			catch (SqlException sex)
			{
				lblnReturnValue = false;
				throw sex;
			}
			catch (Exception ex)
			{
				lblnReturnValue = false;
				throw ex;
			}

			return (lblnReturnValue);
		}
    }
}
