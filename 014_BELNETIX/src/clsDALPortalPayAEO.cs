using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
    /// <summary>
    /// Reads the attachment of earnings orders rows of a pay for upload to the portal (view vwPortalPayAEO) through its stored procedure.
    /// </summary>
    public class clsDALPortalPayAEO
    {
        /// <summary>
        /// Fills the table with the rows of the pay. Returns false when the table holds no rows afterwards; errors are rethrown.
        /// </summary>
        public bool SelectRowByPay(int vintFK, ref dstxPortalPayAEO.vwPortalPayAEODataTable rdtPortalPayAEO)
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
                strObjectName = "spxSelectPortalPayAEOByPay";
                cmd.CommandText = strObjectName;
                cmd.Parameters.Add("@lngFKPay", SqlDbType.Int).Value = vintFK;
                cmd.Connection = conn;
                using (conn)
                {
                    conn.Open();
                    rdtPortalPayAEO.Load(cmd.ExecuteReader());
                    if (rdtPortalPayAEO.Rows.Count == 0)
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
