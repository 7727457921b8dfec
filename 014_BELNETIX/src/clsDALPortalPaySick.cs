using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
    /// <summary>
    /// Reads the sick pay rows of a pay for upload to the portal (view vwPortalPaySick) through its stored procedure.
    /// </summary>
    public class clsDALPortalPaySick
    {
        /// <summary>
        /// Fills the table with the rows of the pay. Returns false when the table holds no rows afterwards; errors are rethrown.
        /// </summary>
        public bool SelectRowByPay(int vintFK, ref dstxPortalPaySick.vwPortalPaySickDataTable rdtPortalPaySick)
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
                strObjectName = "spxSelectPortalPaySickByPay";
                cmd.CommandText = strObjectName;
                cmd.Parameters.Add("@lngFKPay", SqlDbType.Int).Value = vintFK;
                cmd.Connection = conn;
                using (conn)
                {
                    conn.Open();
                    rdtPortalPaySick.Load(cmd.ExecuteReader());
                    if (rdtPortalPaySick.Rows.Count == 0)
                    {
                        blnRowFound = false;
                    }
                    conn.Close();
                }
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
