using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
    /// <summary>
    /// Reads the SPP rows of a pay for upload to the portal (view vwPortalPaySPP) through its stored procedure.
    /// </summary>
    public class clsDALPortalPaySPP
    {
        /// <summary>
        /// Fills the table with the rows of the pay. Returns false when the table holds no rows afterwards; errors are rethrown.
        /// </summary>
        public bool SelectRowByPay(int vintFK, ref dstxPortalPaySPP.vwPortalPaySPPDataTable rdtPortalPaySPP)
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
                strObjectName = "spxSelectPortalPaySPPByPay";
                cmd.CommandText = strObjectName;
                cmd.Parameters.Add("@lngFKPay", SqlDbType.Int).Value = vintFK;
                cmd.Connection = conn;
                conn.Open();
                rdtPortalPaySPP.Load(cmd.ExecuteReader());
                if (rdtPortalPaySPP.Rows.Count == 0)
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
