using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Runs SQL text that the business layer composes (CommandType.Text), with the parameters given,
	/// and loads the result.
	/// The connection is its own, from clsConnection. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALDynamicSQL
	{
		public bool SelectRows(ref DataTable rdtDynamicSQL, string vstrSQL, params SqlParameter[] vobjParameters)
		{
			bool blnRowFound = true;
			string strObjectName = "";
			string strConnString = "";
			try
			{
				clsConnection objCon = new clsConnection();
				blnRowFound = objCon.GetConnectionString(ref strConnString);
				SqlConnection conn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.Text;
				strObjectName = vstrSQL;
				cmd.CommandText = strObjectName;
				cmd.Parameters.AddRange(vobjParameters);
				cmd.Connection = conn;
				conn.Open();
				rdtDynamicSQL.Load(cmd.ExecuteReader());
				if (rdtDynamicSQL.Rows.Count == 0)
				{
					blnRowFound = false;
				}
				conn.Close();
			}
			catch (SqlException)
			{
				blnRowFound = false;
				throw;
			}
			catch (Exception)
			{
				blnRowFound = false;
				throw;
			}

			return blnRowFound;
		}
	}
}
