using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
	/// <summary>
	/// Data access for PortalPay through its stored procedures. Methods without connection arguments
	/// open and close their own connection from clsConnection; the overloads taking rcnn and rtrn
	/// run on the caller's connection and transaction. Errors are rethrown to the caller.
	/// </summary>
	public class clsDALPortalPay
	{
		public bool SelectPortalPayByEmployee(int vlngFKEmployee, ref dstxPortalPay rdstxPortalPay)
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
				cmd.CommandType = CommandType.StoredProcedure;
				strObjectName = "spxSelectPortalPayByEmployee";
				cmd.CommandText = strObjectName;
				cmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = vlngFKEmployee;
				cmd.Connection = conn;
				conn.Open();
				rdstxPortalPay.vwPortalPay.Load(cmd.ExecuteReader());
				if (rdstxPortalPay.vwPortalPay.Rows.Count == 0)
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
