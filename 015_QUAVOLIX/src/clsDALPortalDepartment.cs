/*
 * Fetches portal department rows pending upload for one company into a typed view table that the
 * caller supplies. Two stored procedures are available, one keyed by a long value and one by an
 * int. Both methods get a connection string from clsConnection and run their procedure inside a
 * using block, so the connection is disposed when that block ends. They return true only when the
 * lookup succeeded and the table holds rows afterwards, and they rethrow errors to the caller.
 */
using System;
using BELNETIX;
using System.Data.SqlClient;
using System.Data;

namespace BELNETIX
{
    public class clsDALPortalDepartment
    {

        #region SelectRows

        /// <summary>
        /// Filters by vlngWFKPortalCompany, which is sent as BigInt to match its long type, so a
        /// value such as 3,000,000,000 reaches the procedure without truncation.
        /// </summary>
        public Boolean SelectRowsPendingUploadByWFKPortalCompany(long vlngWFKPortalCompany, ref dstxPortalDepartment.vwPortalDepartmentDataTable rdtPortalDepartment)
        {
            Boolean blnRetValue = true;
            String strSQL = "";
            String strConnectionString = "";
            SqlConnection cnMain;

            try
            {
                clsConnection objConnection = new clsConnection();

                blnRetValue = objConnection.GetConnectionString(ref strConnectionString);
                cnMain = new SqlConnection(strConnectionString);

                SqlCommand cmdSQL = new SqlCommand();
              
                cmdSQL.CommandType = CommandType.StoredProcedure;
                strSQL = "spxSelectPortalDepartmentPendingUploadByWFKCompany";
                cmdSQL.CommandText = strSQL;
                
                
                cmdSQL.Parameters.Add("@lngWFKPortalCompany", SqlDbType.BigInt).Value = vlngWFKPortalCompany;

                cmdSQL.Connection = cnMain;
                // The using block disposes cnMain even if Open or Load throws, so the connection
                // is closed before the exception reaches the catch blocks.
                using (cnMain)
                {
                    cnMain.Open();
                    // Load merges into any rows the table already holds, so the count check sees
                    // those earlier rows as well.
                    rdtPortalDepartment.Load(cmdSQL.ExecuteReader());

                    if (rdtPortalDepartment.Rows.Count == 0)
                    {
                        //no records
                        blnRetValue = false;
                    }

                    cnMain.Close();
                }

            }
            catch (SqlException sqlExp)
            {
                blnRetValue = false;
                throw;
            }
            catch (Exception expErr)
            {
                blnRetValue = false;
                throw;
            }

            return blnRetValue;


        }
        public Boolean SelectRowsPendingUploadByCompany(int vlngFKCompany, ref dstxPortalDepartment.vwPortalDepartmentDataTable rdtPortalDepartment)
        {
            Boolean blnRetValue = true;
            String strSQL = "";
            String strConnectionString = "";
            SqlConnection cnMain;

            try
            {
                clsConnection objConnection = new clsConnection();

                // A false result from the lookup stays false even if rows load, because the row
                // check below can only set false.
                blnRetValue = objConnection.GetConnectionString(ref strConnectionString);
                cnMain = new SqlConnection(strConnectionString);

                SqlCommand cmdSQL = new SqlCommand();

                cmdSQL.CommandType = CommandType.StoredProcedure;
                strSQL = "spxSelectPortalDepartmentPendingUploadByFKCompany";
                cmdSQL.CommandText = strSQL;


                cmdSQL.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vlngFKCompany;

                cmdSQL.Connection = cnMain;
                using (cnMain)
                {
                    cnMain.Open();
                    rdtPortalDepartment.Load(cmdSQL.ExecuteReader());

                    if (rdtPortalDepartment.Rows.Count == 0)
                    {
                        //no records
                        blnRetValue = false;
                    }

                    cnMain.Close();
                }

            }
            catch (SqlException sqlExp)
            {
                blnRetValue = false;
                // Rethrows the original exception, so SQL failures reach the caller rather than
                // appearing as a false return.
                throw;
            }
            catch (Exception expErr)
            {
                blnRetValue = false;
                throw;
            }

            return blnRetValue;


        }

    

 

 

 

    #endregion




    }

}
