using BELNETIX;
using System;
using System.Data;
using System.Data.SqlClient;

namespace PastelMigration
{
    /// <summary>
    /// Runs SQL text against a company's data. The data location names the database that holds
    /// it: its last folder, so "...\Payroll\Demo" reads database Demo, on the SQL Server that
    /// datafiles\payroll.ini beside the program names. Errors are rethrown to the caller.
    /// </summary>
    internal class clsPastelDAL
    {
        private string mstrDatabaseLocation;

        public clsPastelDAL(string vstrDatabaseLocation)
        {
            mstrDatabaseLocation = vstrDatabaseLocation;
        }

        public bool SelectRows(ref DataTable rdtDynamicSQL, string vstrSQL)
        {
            bool blnRowFound = true;
            string strConnString = "";
            string strLocation = mstrDatabaseLocation.TrimEnd('\\', '/');
            try
            {
                clsConnection objCon = new clsConnection();
                objCon.GetConnectionString(ref strConnString);
                SqlConnectionStringBuilder objBuilder = new SqlConnectionStringBuilder(strConnString);
                objBuilder.InitialCatalog = strLocation.Substring(strLocation.LastIndexOfAny(new[] { '\\', '/' }) + 1);
                SqlConnection conn = new SqlConnection(objBuilder.ConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.Text;
                cmd.CommandText = vstrSQL;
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
