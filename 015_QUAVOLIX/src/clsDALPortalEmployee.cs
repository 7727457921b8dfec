/*
 * Reads employee rows from SQL Server into typed DataTables that the caller passes in, using one
 * stored procedure per selection: pending upload, by company, by section, by key, or all. Every
 * method follows the same steps: get a connection string from clsConnection, open a SqlConnection
 * inside a using block, run a stored procedure that takes no parameter or one int, and load its
 * reader into the ref table. The boolean result is false when the connection-string lookup reports
 * false or when the table holds no rows afterwards. Any exception is rethrown to the caller rather
 * than turned into false. The two SelectRowsPendingUploadByCompany overloads run the same
 * procedure but fill different table types.
 */
using System;
using System.Data.SqlClient;
using BELNETIX;
using PortalDALDatasets = BELNETIX;

namespace BELNETIX
{
    /// <summary>
    /// Holds no fields, so each call builds its own clsConnection, connection and command, and
    /// nothing carries over from one call to the next.
    /// </summary>
    public class clsDALPortalEmployee
    {
        /// <summary>
        /// Fills rdtPortalEmployee from spxSelectPortalEmployeePendingUpload, which takes no
        /// parameters.
        /// </summary>
        public bool SelectRowsPendingUpload(ref dstxPortalEmployee.vwPortalEmployeeDataTable rdtPortalEmployee)
        {
            var blnSuccess = true;
            var strErrorMessage = "";
            var strConnection = "";

            try
            {
                var objClsConnection = new clsConnection();
                // The lookup's result becomes the starting return value. Nothing later sets it
                // back to true, so a false here makes the method return false even if rows load,
                // while the query still runs with whatever string came back.
                blnSuccess = objClsConnection.GetConnectionString(ref strConnection);

                using (var oleSQLConnection = new SqlConnection(strConnection))
                {
                var oleSQLCommand = new SqlCommand { CommandType = System.Data.CommandType.StoredProcedure };
                // The procedure name is kept in strErrorMessage before it becomes CommandText;
                // with CommandType.StoredProcedure, CommandText is read as a procedure name, not
                // as SQL text.
                strErrorMessage = "spxSelectPortalEmployeePendingUpload";

                oleSQLCommand.CommandText = strErrorMessage;
                oleSQLCommand.Connection = oleSQLConnection;

                oleSQLConnection.Open();
                // DataTable.Load adds the reader's rows to what the table already holds, merging
                // on a primary key if the table has one, so rows from an earlier call stay in
                // place.
                rdtPortalEmployee.Load(oleSQLCommand.ExecuteReader());

                // Counts every row in the table, not just the rows loaded now: a table passed in
                // non-empty gives true even when the procedure returns nothing.
                if (rdtPortalEmployee.Rows.Count == 0)
                {
                    blnSuccess = false;
                }

                // The using block still disposes the connection when Open or Load throws, which
                // skips this explicit Close.
                oleSQLConnection.Close();
                }
            }
            catch (SqlException)
            {
                // Rethrowing with throw; keeps the original stack trace, so callers receive the
                // SqlException itself rather than a false return.
                blnSuccess = false;
                throw;
            }
            catch (Exception)
            {
                // Any other exception, such as one raised inside clsConnection or while loading,
                // also reaches the caller unchanged.
                blnSuccess = false;
                throw;
            }

            return blnSuccess;
        }

        /// <summary>
        /// Fills the extended view table with the employees of one company.
        /// </summary>
        public bool SelectRowsByCompany(int vintPKCompany, ref dstxPortalEmployee.vwPortalEmployeeDataTable rdtPortalEmployee)
        {
            // Follows the same steps as SelectRowsPendingUpload, adding a single company-key
            // parameter.
            var blnSuccess = true;
            var strErrorMessage = "";
            var strConnection = "";

            try
            {
                var objClsConnection = new clsConnection();
                blnSuccess = objClsConnection.GetConnectionString(ref strConnection);

                using (var oleSQLConnection = new SqlConnection(strConnection))
                {
                var oleSQLCommand = new SqlCommand { CommandType = System.Data.CommandType.StoredProcedure };
                strErrorMessage = "spxSelectPortalEmployeeByCompany";

                oleSQLCommand.CommandText = strErrorMessage;
                // The company key travels as @lngPK, the same parameter name SelectRow uses for an
                // employee key, typed Int so the value is never spliced into SQL text.
                oleSQLCommand.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPKCompany;
                oleSQLCommand.Connection = oleSQLConnection;

                oleSQLConnection.Open();
                rdtPortalEmployee.Load(oleSQLCommand.ExecuteReader());

                // Example: a company with no employees leaves the table empty and returns false,
                // the same result as a failed connection-string lookup, while a database error
                // throws instead.
                if (rdtPortalEmployee.Rows.Count == 0)
                {
                    blnSuccess = false;
                }

                oleSQLConnection.Close();
                }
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

        /// <summary>
        /// Runs the same procedure as the overload further down but fills the dstPortalEmployee
        /// table type rather than the view type; the compiler picks the overload from the type of
        /// the table argument.
        /// </summary>
        public bool SelectRowsPendingUploadByCompany(int vlngFKCompany, ref PortalDALDatasets.dstPortalEmployee.tblPortalEmployeeDataTable rdtPortalEmployee)
        {
            var blnSuccess = true;
            var strErrorMessage = "";
            var strConnection = "";

            try
            {
                var objClsConnection = new clsConnection();
                blnSuccess = objClsConnection.GetConnectionString(ref strConnection);

                using (var oleSQLConnection = new SqlConnection(strConnection))
                {
                var oleSQLCommand = new SqlCommand { CommandType = System.Data.CommandType.StoredProcedure };
                strErrorMessage = "spxSelectPortalEmployeePendingUploadByCompany";

                oleSQLCommand.CommandText = strErrorMessage;
                // The company key is passed as @lngFKCompany, which differs from the @lngPK name
                // used by SelectRowsByCompany.
                oleSQLCommand.Parameters.Add("@lngFKCompany", System.Data.SqlDbType.Int).Value = vlngFKCompany;
                oleSQLCommand.Connection = oleSQLConnection;

                oleSQLConnection.Open();
                rdtPortalEmployee.Load(oleSQLCommand.ExecuteReader());

                // False here means no pending rows for that company, unless the table already held
                // rows before the call.
                if (rdtPortalEmployee.Rows.Count == 0)
                {
                    blnSuccess = false;
                }

                oleSQLConnection.Close();
                }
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

        public bool SelectRowsPendingUploadBySection(int vlngFKSection, ref dstxPortalEmployee.vwPortalEmployeeDataTable rdtPortalEmployee)
        {
            var blnSuccess = true;
            var strErrorMessage = "";
            var strConnection = "";

            try
            {
                var objClsConnection = new clsConnection();
                blnSuccess = objClsConnection.GetConnectionString(ref strConnection);

                using (var oleSQLConnection = new SqlConnection(strConnection))
                {
                var oleSQLCommand = new SqlCommand { CommandType = System.Data.CommandType.StoredProcedure };
                strErrorMessage = "spxSelectPortalEmployeePendingUploadBySection";

                oleSQLCommand.CommandText = strErrorMessage;
                oleSQLCommand.Parameters.Add("@lngFKSection", System.Data.SqlDbType.Int).Value = vlngFKSection;
                oleSQLCommand.Connection = oleSQLConnection;

                oleSQLConnection.Open();
                rdtPortalEmployee.Load(oleSQLCommand.ExecuteReader());

                // Example: section 3 with nothing pending returns false and leaves the table as it
                // was.
                if (rdtPortalEmployee.Rows.Count == 0)
                {
                    blnSuccess = false;
                }

                oleSQLConnection.Close();
                }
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

        /// <summary>
        /// Looks up a single employee by primary key; zero rows means the key was not found or the
        /// connection-string lookup reported false.
        /// </summary>
        public bool SelectRow(int vintPK, ref dstxPortalEmployee.vwPortalEmployeeDataTable rdtPortalEmployee)
        {
            var blnSuccess = true;
            var strErrorMessage = "";
            var strConnection = "";

            try
            {
                var objClsConnection = new clsConnection();
                blnSuccess = objClsConnection.GetConnectionString(ref strConnection);

                using (var oleSQLConnection = new SqlConnection(strConnection))
                {
                var oleSQLCommand = new SqlCommand { CommandType = System.Data.CommandType.StoredProcedure };
                strErrorMessage = "spxSelectPortalEmployee";

                oleSQLCommand.CommandText = strErrorMessage;
                // The key is bound as an Int parameter, so the lookup needs a value that fits in
                // 32 bits.
                oleSQLCommand.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;
                oleSQLCommand.Connection = oleSQLConnection;

                oleSQLConnection.Open();
                rdtPortalEmployee.Load(oleSQLCommand.ExecuteReader());

                if (rdtPortalEmployee.Rows.Count == 0)
                {
                    blnSuccess = false;
                }

                oleSQLConnection.Close();
                }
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

        /// <summary>
        /// Loads every row spxSelectPortalEmployeeAll returns, with no filter or parameter.
        /// </summary>
        public bool SelectRows(ref dstxPortalEmployee.vwPortalEmployeeDataTable rdtPortalEmployee)
        {
            var blnSuccess = true;
            var strErrorMessage = "";
            var strConnection = "";

            try
            {
                var objClsConnection = new clsConnection();
                blnSuccess = objClsConnection.GetConnectionString(ref strConnection);

                using (var oleSQLConnection = new SqlConnection(strConnection))
                {
                var oleSQLCommand = new SqlCommand { CommandType = System.Data.CommandType.StoredProcedure };
                strErrorMessage = "spxSelectPortalEmployeeAll";

                oleSQLCommand.CommandText = strErrorMessage;
                oleSQLCommand.Connection = oleSQLConnection;

                oleSQLConnection.Open();
                rdtPortalEmployee.Load(oleSQLCommand.ExecuteReader());

                // An empty employee list is reported as false, the same way a missing key is
                // reported by SelectRow.
                if (rdtPortalEmployee.Rows.Count == 0)
                {
                    blnSuccess = false;
                }

                oleSQLConnection.Close();
                }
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

        public bool SelectRowsPendingUploadByCompany(int vlngFKCompany, ref dstxPortalEmployee.vwPortalEmployeeDataTable rdtPortalEmployee)
        {
            var blnSuccess = true;
            var strErrorMessage = "";
            var strConnection = "";

            try
            {
                var objClsConnection = new clsConnection();
                blnSuccess = objClsConnection.GetConnectionString(ref strConnection);

                using (var oleSQLConnection = new SqlConnection(strConnection))
                {
                var oleSQLCommand = new SqlCommand { CommandType = System.Data.CommandType.StoredProcedure };
                strErrorMessage = "spxSelectPortalEmployeePendingUploadByCompany";

                oleSQLCommand.CommandText = strErrorMessage;
                oleSQLCommand.Parameters.Add("@lngFKCompany", System.Data.SqlDbType.Int).Value = vlngFKCompany;
                oleSQLCommand.Connection = oleSQLConnection;

                oleSQLConnection.Open();
                rdtPortalEmployee.Load(oleSQLCommand.ExecuteReader());

                // As in every method here, the count covers rows already in the table, so reusing
                // a filled table can turn an empty result into true.
                if (rdtPortalEmployee.Rows.Count == 0)
                {
                    blnSuccess = false;
                }

                oleSQLConnection.Close();
                }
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
