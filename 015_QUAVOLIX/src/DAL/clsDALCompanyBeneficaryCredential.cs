using System;
using System.Data;
using System.Data.SqlClient;
using QUAVOLIX.Datasets.Standard;

namespace QUAVOLIX
{
	/// <summary>
	/// Data access for tblCompanyBeneficaryCredential of the target (2016/17) database through its stored procedures. Each
	/// method opens and closes its own connection from this namespace's clsConnection. Errors are
	/// rethrown to the caller.
	/// </summary>
	public class clsDALCompanyBeneficaryCredential
	{
		public bool InsertRow(dstCompanyBeneficaryCredential.tblCompanyBeneficaryCredentialRow vdrCompanyBeneficaryCredential, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strObjectName = "";
			string strConnString = "";
			clsDALCompanyBeneficaryCredentialParameter objParam = new clsDALCompanyBeneficaryCredentialParameter();
			try
			{
				clsConnection objCon = new clsConnection();
				blnSuccess = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spInsertCompanyBeneficaryCredential";
				cmd.CommandText = strObjectName;
				objParam.SetParameter(ref cmd, vdrCompanyBeneficaryCredential, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = conn;
				conn.Open();
				rintPKRowJustInserted = (int)cmd.ExecuteScalar();
				conn.Close();
			}
			catch (SqlException)
			{
				blnSuccess = false;
				throw;
			}
			catch (Exception)
			{
				blnSuccess = false;
				throw;
			}

			return blnSuccess;
		}
	}
}
