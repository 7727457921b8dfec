using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
    /// <summary>
    /// Reads a company's divisions waiting for upload to the portal (view vwPortalDivision) through its stored procedure.
    /// </summary>
    public class clsDALPortalDivision
    {
        /// <summary>
        /// Fills the table with the divisions of the company waiting for upload. Returns false when the table holds no rows afterwards; errors are rethrown.
        /// </summary>
        public bool SelectRowsPendingUploadByCompany(int vlngFKCompany, ref dstxPortalDivision.vwPortalDivisionDataTable rdtPortalDivision)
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
                strObjectName = "spxSelectPortalDivisionPendingUploadByFKCompany";
                cmd.CommandText = strObjectName;
                cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vlngFKCompany;
                cmd.Connection = conn;
                conn.Open();
                rdtPortalDivision.Load(cmd.ExecuteReader());
                if (rdtPortalDivision.Rows.Count == 0)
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
