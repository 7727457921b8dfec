/*
 * Wraps each EmployeeSharedPL stored procedure in one method, so callers work with typed DataSet
 * tables and rows instead of SQL. There are select methods by primary key, for all rows, or by one
 * of three foreign keys, which fill a table the caller supplies. Delete methods take the same
 * keys, and insert and update methods build their parameters from a typed row. Most methods get a
 * connection string from clsConnection, open their own SqlConnection, run one command and close
 * the connection in finally. Two overloads instead run on a connection and transaction the caller
 * passes in, so several writes can commit together. A false result means no rows were found or
 * affected, while database and other errors are rethrown rather than returned.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
    /// <summary>
    /// Declares no fields, so each call is independent of earlier ones and one instance can serve
    /// any number of calls.
    /// </summary>
    public class clsDALEmployeeSharedPL
    {
        public bool SelectRow(int vintPK, ref dstEmployeeSharedPL.tblEmployeeSharedPLDataTable rdtEmployeeSharedPL)
        {
            // Holds the result; the connection-string call, the row-count check and the catch
            // blocks can each set it.
            bool blnFunctionOK = true;
            SqlConnection cnn = null;
            string strSQLName = "";
            string strConnection = "";

            try
            {
                clsConnection clsConnection = new clsConnection();
                // clsConnection fills strConnection through the ref argument, and a new connection
                // is built from it on every call; none is kept between calls.
                blnFunctionOK = clsConnection.GetConnectionString(ref strConnection);
                cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                // The command names a stored procedure, so CommandText holds only the procedure
                // name and values are bound as named parameters, not placed in SQL text.
                cmd.CommandType = CommandType.StoredProcedure;
                strSQLName = "spSelect1EmployeeSharedPL";
                cmd.CommandText = strSQLName;
                // The key is sent as an int parameter named @lngPK, which has to match the name
                // the procedure declares.
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cmd.Connection = cnn;
                cnn.Open();
                // DataTable.Load reads every row from the reader and closes the reader when done;
                // rows are merged into whatever the table already holds rather than replacing it.
                rdtEmployeeSharedPL.Load(cmd.ExecuteReader());
                // Rows.Count covers the whole table, not just the rows this call loaded. A table
                // that already had rows yields true even when the key matched nothing, while an
                // empty table and an unknown key give 0 rows and false.
                if (rdtEmployeeSharedPL.Rows.Count == 0)
                {
                    blnFunctionOK = false;
                }
                // Closing here and again in finally does no harm, because SqlConnection.Close may
                // be called on a connection that is already closed.
                cnn.Close();
            }

            catch (SqlException err)
            {
                // This value never reaches the caller, since the exception is rethrown; callers
                // see failure as an exception, not as false.
                blnFunctionOK = false;
                throw err;
            }
            catch (Exception err)
            {
                blnFunctionOK = false;
                throw err;
            }
            finally
            {
                // cnn is still null if the failure came before the connection was created, for
                // example while getting the connection string, so the check avoids calling Close
                // on null.
                if (cnn != null)
                {
                    cnn.Close();
                }
            }

            // Reached only when no exception escaped the try block.
            return blnFunctionOK;
        }

        /// <summary>
        /// Follows the same flow as SelectRow, but runs spSelectAllEmployeeSharedPL with no
        /// parameters, so the table receives every row the procedure returns; false means the table
        /// is still empty afterwards.
        /// </summary>
        public bool SelectRows(ref dstEmployeeSharedPL.tblEmployeeSharedPLDataTable rdtEmployeeSharedPL)
        {
            bool blnFunctionOK = true;
            SqlConnection cnn = null;
            string strSQLName = "";
            string strConnection = "";

            try
            {
                clsConnection clsConnection = new clsConnection();
                blnFunctionOK = clsConnection.GetConnectionString(ref strConnection);
                cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQLName = "spSelectAllEmployeeSharedPL";
                cmd.CommandText = strSQLName;
                cmd.Connection = cnn;
                cnn.Open();
                rdtEmployeeSharedPL.Load(cmd.ExecuteReader());
                // An empty result set is not treated as an error; it is reported only through the
                // false return.
                if (rdtEmployeeSharedPL.Rows.Count == 0)
                {
                    blnFunctionOK = false;
                }
                cnn.Close();
            }

            catch (SqlException err)
            {
                blnFunctionOK = false;
                throw err;
            }
            catch (Exception err)
            {
                blnFunctionOK = false;
                throw err;
            }
            finally
            {
                if (cnn != null)
                {
                    cnn.Close();
                }
            }

            return blnFunctionOK;
        }
        /// <summary>
        /// Deletes the row with primary key vintPK through spDelete1EmployeeSharedPL on its own
        /// connection. The affected-row count decides the result: 1 or more gives true, and 0, such
        /// as for a key that is not stored, gives false.
        /// </summary>
        public bool DeleteRow(int vintPK)
        {
            bool blnFunctionOK = true;
            SqlConnection cnn = null;
            string strSQLName = "";
            string strConnection = "";
            int intRowsEffected = 0;

            try
            {
                clsConnection clsConnection = new clsConnection();
                blnFunctionOK = clsConnection.GetConnectionString(ref strConnection);
                cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQLName = "spDelete1EmployeeSharedPL";
                cmd.CommandText = strSQLName;
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cmd.Connection = cnn;
                cnn.Open();
                // ExecuteNonQuery returns the number of rows the procedure reports as affected and
                // produces no reader.
                intRowsEffected = cmd.ExecuteNonQuery();
                if (intRowsEffected == 0)
                {
                    blnFunctionOK = false;
                }
                cnn.Close();
            }

            catch (SqlException err)
            {
                blnFunctionOK = false;
                throw err;
            }
            catch (Exception err)
            {
                blnFunctionOK = false;
                throw err;
            }
            finally
            {
                if (cnn != null)
                {
                    cnn.Close();
                }
            }

            return blnFunctionOK;
        }
        /// <summary>
        /// Runs spDeleteAllEmployeeSharedPL with no parameters and outside any transaction; false
        /// means the procedure reported zero rows affected, as when nothing was left to delete.
        /// </summary>
        public bool DeleteRows()
        {
            bool blnFunctionOK = true;
            SqlConnection cnn = null;
            string strSQLName = "";
            string strConnection = "";
            int intRowsEffected = 0;

            try
            {
                clsConnection clsConnection = new clsConnection();
                blnFunctionOK = clsConnection.GetConnectionString(ref strConnection);
                cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQLName = "spDeleteAllEmployeeSharedPL";
                cmd.CommandText = strSQLName;
                cmd.Connection = cnn;
                cnn.Open();
                intRowsEffected = cmd.ExecuteNonQuery();
                if (intRowsEffected == 0)
                {
                    blnFunctionOK = false;
                }
                cnn.Close();
            }

            catch (SqlException err)
            {
                blnFunctionOK = false;
                throw err;
            }
            catch (Exception err)
            {
                blnFunctionOK = false;
                throw err;
            }
            finally
            {
                if (cnn != null)
                {
                    cnn.Close();
                }
            }

            return blnFunctionOK;
        }
        /// <summary>
        /// Inserts vdrEmployeeSharedPL on a connection of its own and hands the new primary key
        /// back through rintPKRowJustInserted. Unlike the delete and update methods, no row count
        /// is checked, so a call that does not throw returns the flag set while getting the
        /// connection string.
        /// </summary>
        public bool InsertRow(dstEmployeeSharedPL.tblEmployeeSharedPLRow vdrEmployeeSharedPL, ref int rintPKRowJustInserted)
        {
            bool blnFunctionOK = true;
            SqlConnection cnn = null;
            string strSQLName = "";
            string strConnection = "";
            // The helper is created before the try block and is used only to add the row's values
            // to the command as parameters.
            clsDALEmployeeSharedPLParameter clsDALEmployeeSharedPLParameter = new clsDALEmployeeSharedPLParameter();

            try
            {
                clsConnection clsConnection = new clsConnection();
                blnFunctionOK = clsConnection.GetConnectionString(ref strConnection);
                cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQLName = "spInsertEmployeeSharedPL";
                cmd.CommandText = strSQLName;
                // SetParameter adds the parameters to cmd from the row, and the Insert value is
                // passed along with it. It must run before execution, because the command has no
                // parameters until then.
                clsDALEmployeeSharedPLParameter.SetParameter(ref cmd, vdrEmployeeSharedPL, clsEnum.enmSQLOperation.Insert);
                cmd.Connection = cnn;
                cnn.Open();
                // ExecuteScalar returns the first column of the first row the procedure yields,
                // which is unboxed to int as the new key. A null result, when no row comes back,
                // or a value of another numeric type makes the cast throw, and that exception is
                // rethrown.
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();
                cnn.Close();
            }

            catch (SqlException err)
            {
                blnFunctionOK = false;
                throw err;
            }
            catch (Exception err)
            {
                blnFunctionOK = false;
                throw err;
            }
            finally
            {
                if (cnn != null)
                {
                    cnn.Close();
                }
            }

            return blnFunctionOK;
        }

        /// <summary>
        /// Transactional form of InsertRow: it runs the same procedure on the caller's connection
        /// rcnn inside rtrn, and it opens, closes, commits and rolls back nothing. The caller owns
        /// both objects, must open the connection and begin the transaction first, and decides on
        /// commit or rollback, for example after several inserts and updates have succeeded
        /// together.
        /// </summary>
        public bool InsertRow(dstEmployeeSharedPL.tblEmployeeSharedPLRow vdrEmployeeSharedPL, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnFunctionOK = true;
            string strSQLName = "";
            clsDALEmployeeSharedPLParameter clsDALEmployeeSharedPLParameter = new clsDALEmployeeSharedPLParameter();

            try
            {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQLName = "spInsertEmployeeSharedPL";
                cmd.CommandText = strSQLName;
                clsDALEmployeeSharedPLParameter.SetParameter(ref cmd, vdrEmployeeSharedPL, clsEnum.enmSQLOperation.Insert);
                cmd.Connection = rcnn;
                // ADO.NET requires a command on a connection with a pending local transaction to
                // carry that transaction; without this line execution throws
                // InvalidOperationException.
                cmd.Transaction = rtrn;
                // The new key comes back the same way as in the stand-alone InsertRow.
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();
            }

            catch (SqlException err)
            {
                blnFunctionOK = false;
                throw err;
            }
            catch (Exception err)
            {
                blnFunctionOK = false;
                throw err;
            }
            finally
            {
            }

            // true whenever no exception escaped, since nothing in this overload sets the flag to
            // false and returns.
            return blnFunctionOK;
        }

        /// <summary>
        /// Updates a stored row from vdrEmployeeSharedPL through spUpdateEmployeeSharedPL on its
        /// own connection; false means the procedure reported no rows changed, as when no stored
        /// row matched.
        /// </summary>
        public bool UpdateRow(dstEmployeeSharedPL.tblEmployeeSharedPLRow vdrEmployeeSharedPL)
        {
            bool blnFunctionOK = true;
            SqlConnection cnn = null;
            string strSQLName = "";
            string strConnection = "";
            int intRowsEffected = 0;
            clsDALEmployeeSharedPLParameter clsDALEmployeeSharedPLParameter = new clsDALEmployeeSharedPLParameter();

            try
            {
                clsConnection clsConnection = new clsConnection();
                blnFunctionOK = clsConnection.GetConnectionString(ref strConnection);
                cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQLName = "spUpdateEmployeeSharedPL";
                cmd.CommandText = strSQLName;
                // The Update value goes to the helper so that it builds the parameter set for an
                // update rather than an insert.
                clsDALEmployeeSharedPLParameter.SetParameter(ref cmd, vdrEmployeeSharedPL, clsEnum.enmSQLOperation.Update);
                cmd.Connection = cnn;
                cnn.Open();
                // Only the affected-row count is used; any rows the procedure might return are not
                // read.
                intRowsEffected = cmd.ExecuteNonQuery();
                if (intRowsEffected == 0)
                {
                    blnFunctionOK = false;
                }
                cnn.Close();
            }

            catch (SqlException err)
            {
                blnFunctionOK = false;
                throw err;
            }
            catch (Exception err)
            {
                blnFunctionOK = false;
                throw err;
            }
            finally
            {
                if (cnn != null)
                {
                    cnn.Close();
                }
            }

            return blnFunctionOK;
        }

        /// <summary>
        /// Runs the update on the caller's connection and transaction, with the same ownership
        /// rules as the transactional InsertRow. A false result does not undo anything, so the
        /// caller decides whether zero affected rows should lead to a rollback.
        /// </summary>
        public bool UpdateRow(dstEmployeeSharedPL.tblEmployeeSharedPLRow vdrEmployeeSharedPL, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnFunctionOK = true;
            string strSQLName = "";
            int intRowsEffected = 0;
            clsDALEmployeeSharedPLParameter clsDALEmployeeSharedPLParameter = new clsDALEmployeeSharedPLParameter();

            try
            {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQLName = "spUpdateEmployeeSharedPL";
                cmd.CommandText = strSQLName;
                clsDALEmployeeSharedPLParameter.SetParameter(ref cmd, vdrEmployeeSharedPL, clsEnum.enmSQLOperation.Update);
                cmd.Connection = rcnn;
                cmd.Transaction = rtrn;
                // The connection must already be open; this overload never calls Open.
                intRowsEffected = cmd.ExecuteNonQuery();
                if (intRowsEffected == 0)
                {
                    blnFunctionOK = false;
                }
            }

            catch (SqlException)
            {
                blnFunctionOK = false;
                // A bare throw rethrows the caught exception object unchanged, keeping its
                // original stack trace for the caller.
                throw;
            }
            catch (Exception)
            {
                blnFunctionOK = false;
                throw;
            }
            finally
            {
            }

            return blnFunctionOK;
        }

        /// <summary>
        /// Loads every row whose Employee foreign key equals vintFK into the caller's table through
        /// spSelectByFKForEmployeeSharedPLByEmployee; true means the table holds rows afterwards.
        /// </summary>
        public bool SelectByFKEmployee(int vintFK, ref dstEmployeeSharedPL.tblEmployeeSharedPLDataTable rdtEmployeeSharedPL)
        {
            bool blnFunctionOK = true;
            SqlConnection cnn = null;
            string strSQLName = "";
            string strConnection = "";

            try
            {
                clsConnection clsConnection = new clsConnection();
                blnFunctionOK = clsConnection.GetConnectionString(ref strConnection);
                cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQLName = "spSelectByFKForEmployeeSharedPLByEmployee";
                cmd.CommandText = strSQLName;
                // The foreign-key methods pass their key as @lngFK rather than @lngPK, and each
                // procedure must declare that name.
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                // As in SelectRow, rows are merged into what the table already holds, so reusing
                // one table across calls accumulates results.
                rdtEmployeeSharedPL.Load(cmd.ExecuteReader());
                if (rdtEmployeeSharedPL.Rows.Count == 0)
                {
                    blnFunctionOK = false;
                }
                cnn.Close();
            }

            catch (SqlException err)
            {
                blnFunctionOK = false;
                throw err;
            }
            catch (Exception err)
            {
                blnFunctionOK = false;
                throw err;
            }
            finally
            {
                if (cnn != null)
                {
                    cnn.Close();
                }
            }

            return blnFunctionOK;
        }

        /// <summary>
        /// Works like SelectByFKEmployee, but filters on the PartnerDetails foreign key through its
        /// own procedure.
        /// </summary>
        public bool SelectByFKPartnerDetails(int vintFK, ref dstEmployeeSharedPL.tblEmployeeSharedPLDataTable rdtEmployeeSharedPL)
        {
            bool blnFunctionOK = true;
            SqlConnection cnn = null;
            string strSQLName = "";
            string strConnection = "";

            try
            {
                clsConnection clsConnection = new clsConnection();
                blnFunctionOK = clsConnection.GetConnectionString(ref strConnection);
                cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Each foreign key has its own procedure; the parameter name @lngFK stays the
                // same.
                strSQLName = "spSelectByFKForEmployeeSharedPLByPartnerDetails";
                cmd.CommandText = strSQLName;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                rdtEmployeeSharedPL.Load(cmd.ExecuteReader());
                if (rdtEmployeeSharedPL.Rows.Count == 0)
                {
                    blnFunctionOK = false;
                }
                cnn.Close();
            }

            catch (SqlException err)
            {
                blnFunctionOK = false;
                throw err;
            }
            catch (Exception err)
            {
                blnFunctionOK = false;
                throw err;
            }
            finally
            {
                if (cnn != null)
                {
                    cnn.Close();
                }
            }

            return blnFunctionOK;
        }
        /// <summary>
        /// Works like SelectByFKEmployee, but filters on the RTILog foreign key.
        /// </summary>
        public bool SelectByFKRTILog(int vintFK, ref dstEmployeeSharedPL.tblEmployeeSharedPLDataTable rdtEmployeeSharedPL)
        {
            bool blnFunctionOK = true;
            SqlConnection cnn = null;
            string strSQLName = "";
            string strConnection = "";

            try
            {
                clsConnection clsConnection = new clsConnection();
                blnFunctionOK = clsConnection.GetConnectionString(ref strConnection);
                cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQLName = "spSelectByFKForEmployeeSharedPLByRTILog";
                cmd.CommandText = strSQLName;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                rdtEmployeeSharedPL.Load(cmd.ExecuteReader());
                if (rdtEmployeeSharedPL.Rows.Count == 0)
                {
                    blnFunctionOK = false;
                }
                cnn.Close();
            }

            catch (SqlException err)
            {
                blnFunctionOK = false;
                throw err;
            }
            catch (Exception err)
            {
                blnFunctionOK = false;
                throw err;
            }
            finally
            {
                if (cnn != null)
                {
                    cnn.Close();
                }
            }

            return blnFunctionOK;
        }
        /// <summary>
        /// Deletes every row whose Employee foreign key equals vintFK in one call, outside any
        /// transaction. Zero affected rows, as for a key with no matching rows, gives false.
        /// </summary>
        public bool DeleteByFKEmployee(int vintFK)
        {
            bool blnFunctionOK = true;
            SqlConnection cnn = null;
            string strSQLName = "";
            string strConnection = "";
            int intRowsEffected = 0;

            try
            {
                clsConnection clsConnection = new clsConnection();
                blnFunctionOK = clsConnection.GetConnectionString(ref strConnection);
                cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQLName = "spDeleteByFKForEmployeeSharedPLByEmployee";
                cmd.CommandText = strSQLName;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                // A count above 1 is expected here, since one foreign key can match many rows; any
                // positive count gives true.
                intRowsEffected = cmd.ExecuteNonQuery();
                if (intRowsEffected == 0)
                {
                    blnFunctionOK = false;
                }
                cnn.Close();
            }

            catch (SqlException err)
            {
                blnFunctionOK = false;
                throw err;
            }
            catch (Exception err)
            {
                blnFunctionOK = false;
                throw err;
            }
            finally
            {
                if (cnn != null)
                {
                    cnn.Close();
                }
            }

            return blnFunctionOK;
        }

        /// <summary>
        /// Works like DeleteByFKEmployee, but for the PartnerDetails foreign key.
        /// </summary>
        public bool DeleteByFKPartnerDetails(int vintFK)
        {
            bool blnFunctionOK = true;
            SqlConnection cnn = null;
            string strSQLName = "";
            string strConnection = "";
            int intRowsEffected = 0;

            try
            {
                clsConnection clsConnection = new clsConnection();
                blnFunctionOK = clsConnection.GetConnectionString(ref strConnection);
                cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQLName = "spDeleteByFKForEmployeeSharedPLByPartnerDetails";
                cmd.CommandText = strSQLName;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                intRowsEffected = cmd.ExecuteNonQuery();
                if (intRowsEffected == 0)
                {
                    blnFunctionOK = false;
                }
                cnn.Close();
            }

            catch (SqlException err)
            {
                blnFunctionOK = false;
                throw err;
            }
            catch (Exception err)
            {
                blnFunctionOK = false;
                throw err;
            }
            finally
            {
                if (cnn != null)
                {
                    cnn.Close();
                }
            }

            return blnFunctionOK;
        }
        /// <summary>
        /// Works like DeleteByFKEmployee, but for the RTILog foreign key.
        /// </summary>
        public bool DeleteByFKRTILog(int vintFK)
        {
            bool blnFunctionOK = true;
            SqlConnection cnn = null;
            string strSQLName = "";
            string strConnection = "";
            int intRowsEffected = 0;

            try
            {
                clsConnection clsConnection = new clsConnection();
                blnFunctionOK = clsConnection.GetConnectionString(ref strConnection);
                cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strSQLName = "spDeleteByFKForEmployeeSharedPLByRTILog";
                cmd.CommandText = strSQLName;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                // As in the other foreign-key deletes, the rows go in a single procedure call, so
                // there is no per-row result.
                intRowsEffected = cmd.ExecuteNonQuery();
                if (intRowsEffected == 0)
                {
                    blnFunctionOK = false;
                }
                cnn.Close();
            }

            catch (SqlException err)
            {
                blnFunctionOK = false;
                throw err;
            }
            catch (Exception err)
            {
                blnFunctionOK = false;
                throw err;
            }
            finally
            {
                if (cnn != null)
                {
                    cnn.Close();
                }
            }

            return blnFunctionOK;
        }
        /// <summary>
        /// Nothing to set up; each method gets its connection when it is called.
        /// </summary>
        public clsDALEmployeeSharedPL()
        {
        }
    }
}
