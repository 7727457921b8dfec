/*
 * Fills a caller-supplied vwPortalAdditionDeduction typed table from SQL Server by running one of
 * three stored procedures: by key, for all rows, or pending upload for one company. Each method
 * follows the same path. It gets a connection string from clsConnection, opens a SqlConnection,
 * runs a stored-procedure command and loads its reader into the table passed by ref. The bool
 * result starts as GetConnectionString's return value and is forced to false when the table ends
 * up empty.
 */
using System;
using System.Data.SqlClient;
using System.Data.SqlTypes;
using System.Data;


namespace BELNETIX
{
    /// <summary>
    /// Holds no fields, so each call builds its own connection and command and calls do not depend
    /// on one another.
    /// </summary>
    public class clsDALPortalAdditionDeduction
    {
        public bool SelectRow(Int32 vintPK, ref dstxPortalAdditionDeduction.vwPortalAdditionDeductionDataTable rdtPortalAdditionDeduction)
        {
            bool blnRetVal = true;
            string strSPName = "";
            string strCNN = "";
            try
            {
                //Step1: Get the connection string 
                clsConnection objConn = new clsConnection();
                // A false here does not stop the query. It only carries through as the return
                // value when rows are loaded.
                blnRetVal = objConn.GetConnectionString(ref strCNN);

                //Step2: Create the Connection Object
                SqlConnection objSQLConn = new SqlConnection(strCNN);

                //Step3: Create the SqlCommand Object
                SqlCommand SqlDataCMD = new SqlCommand();
                SqlDataCMD.CommandType = System.Data.CommandType.StoredProcedure;
                strSPName = "spxSelectPortalAdditionDeduction";
                SqlDataCMD.CommandText = strSPName;
                SqlDataCMD.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                SqlDataCMD.Connection = objSQLConn;
                objSQLConn.Open();

                // DataTable.Load adds to any rows the table already holds, and the count below
                // covers all of them. A table passed in non-empty therefore never triggers the
                // false result.
                rdtPortalAdditionDeduction.Load(SqlDataCMD.ExecuteReader());
                if (rdtPortalAdditionDeduction.Rows.Count == 0)
                {
                    blnRetVal = false;
                }
                objSQLConn.Close();
            }

            catch (System.Data.SqlClient.SqlException)
            {
                blnRetVal = false;
                // The bare throw keeps the original stack trace. Because the exception leaves the
                // method, the caller never sees the false flag set just before it.
                throw;
            }

            catch (Exception)
            {
                blnRetVal = false;
                throw;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Runs the procedure with no parameters and loads every row it returns. The result is
        /// false only when the table is still empty afterwards.
        /// </summary>
        public bool SelectRows(ref dstxPortalAdditionDeduction.vwPortalAdditionDeductionDataTable rdtPortalAdditionDeduction)
        {
            bool blnRetVal = true;
            string strSPName = "";
            string strCNN = "";
            try
            {
                //Step1: Get the connection string 
                clsConnection objConn = new clsConnection();
                blnRetVal = objConn.GetConnectionString(ref strCNN);

                //Step2: Create the Connection Object
                SqlConnection objSQLConn = new SqlConnection(strCNN);

                //Step3: Create the SqlCommand Object
                SqlCommand SqlDataCMD = new SqlCommand();
                SqlDataCMD.CommandType = System.Data.CommandType.StoredProcedure;
                strSPName = "spxSelectPortalAdditionDeductionAll";
                SqlDataCMD.CommandText = strSPName; 
                SqlDataCMD.Connection = objSQLConn;
                objSQLConn.Open();

                rdtPortalAdditionDeduction.Load(SqlDataCMD.ExecuteReader());
                if (rdtPortalAdditionDeduction.Rows.Count == 0)
                {
                    blnRetVal = false;
                }
                objSQLConn.Close();
            }
            catch (System.Data.SqlClient.SqlException)
            {
                blnRetVal = false;
                throw;
            }

            catch (Exception)
            {
                blnRetVal = false;
                throw;
            }

            return blnRetVal;
        }

        public bool SelectRowsPendingUploadByCompany(Int32 vlngFKCompany, 
            ref dstxPortalAdditionDeduction.vwPortalAdditionDeductionDataTable rdtPortalAdditionDeduction)
        {
            bool blnRetVal = true;
            string strSPName = "";
            string strCNN = "";
            try
            {
                //Step1: Get the connection string 
                clsConnection objConn = new clsConnection();
                blnRetVal = objConn.GetConnectionString(ref strCNN);

                //Step2: Create the Connection Object
                SqlConnection objSQLConn = new SqlConnection(strCNN);

                //Step3: Create the SqlCommand Object
                SqlCommand SqlDataCMD = new SqlCommand();
                SqlDataCMD.CommandType = System.Data.CommandType.StoredProcedure;
                strSPName = "spxSelectPortalAdditionDeductionPendingUploadByCompany";
                SqlDataCMD.CommandText = strSPName;
                SqlDataCMD.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vlngFKCompany;
                SqlDataCMD.Connection = objSQLConn;
                objSQLConn.Open();

                rdtPortalAdditionDeduction.Load(SqlDataCMD.ExecuteReader());
                // Zero rows here means the procedure returned nothing for this company and the
                // table held nothing beforehand.
                if (rdtPortalAdditionDeduction.Rows.Count == 0)
                {
                    blnRetVal = false;
                }
                objSQLConn.Close();
            }
            catch (System.Data.SqlClient.SqlException)
            {
                blnRetVal = false;
                throw;
            }

            catch (Exception)
            {
                blnRetVal = false;
                throw;
            }

            return blnRetVal;
        }
    }
}
