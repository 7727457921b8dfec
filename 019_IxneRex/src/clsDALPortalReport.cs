/*
 * Reads and writes portal report rows in SQL Server through stored procedures, moving data between
 * the database and the typed tblPortalReportDataTable and tblPortalReportRow types. Each method
 * that takes no connection arguments asks clsConnection for a connection string, opens its own
 * SqlConnection, runs one procedure and closes the connection on the normal path. Reads fill a
 * table the caller supplies. Deletes and updates judge success by the affected-row count, and
 * inserts hand back the new key through a ref argument. Insert and update also have overloads that
 * run on a connection and transaction the caller owns, so several writes can commit or roll back
 * together, while clsDALPortalReportParameter maps row columns to procedure parameters.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using static IxneRex.Datasets.Standard.dstPortalReport;

namespace IxneRex
{
    /// <summary>
    /// Stateless data-access class with no fields, so each call is independent and an instance can
    /// be reused or created per call. The boolean results report an empty outcome, and errors
    /// travel as exceptions.
    /// </summary>
    public class clsDALPortalReport
    {
        #region "Public methods"
        /// <summary>
        /// Loads the row whose key equals vlngWPK into the caller's table. It returns false when
        /// the table is empty after the load and true otherwise.
        /// </summary>
        public bool SelectRow(Int64 vlngWPK, ref tblPortalReportDataTable rdtPortalReport)
        {
            // Starts as true but is overwritten by the result of GetConnectionString. Later steps
            // can only lower it to false, so a false from that call stays in the result even if
            // the query succeeds.
            bool blnRetVal = true;
            string strSQL = "";
            string strConnection = "";

            try
            {
                clsConnection clsConnection = new clsConnection();
                // The returned flag is not checked before the connection is built. Execution goes
                // on with whatever string was written into strConnection.
                blnRetVal = clsConnection.GetConnectionString(ref strConnection);

                SqlConnection cnnData = new SqlConnection(strConnection);
                SqlCommand cmmData = new SqlCommand();
                cmmData.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelect1PortalReport";
                cmmData.CommandText = strSQL;
                // The key is bound as BigInt to match the Int64 argument, so the full 64-bit range
                // reaches the procedure unchanged.
                cmmData.Parameters.Add("@lngWPK", SqlDbType.BigInt).Value = vlngWPK;
                cmmData.Connection = cnnData;

                cnnData.Open();
                // DataTable.Load adds to the rows already in the caller's table rather than
                // replacing them. Clear the table first if only this key's row is wanted.
                rdtPortalReport.Load(cmmData.ExecuteReader());

                // The count covers the whole table after the load, not only the rows just read. If
                // the table already held 3 rows and the procedure returns none, the count is 3 and
                // the result stays true.
                if (rdtPortalReport.Rows.Count == 0)
                {
                    blnRetVal = false;
                }

                // This close runs only when no exception occurred, because there is no using or
                // finally block here.
                cnnData.Close();
            }
            catch (SqlException SqlEx)
            {
                // Both handlers rethrow, so a failed call reaches the caller as an exception and
                // never as a false return.
                blnRetVal = false;
                throw SqlEx;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Loads every row the all-rows procedure returns into the caller's table. Like SelectRow,
        /// it returns false only if the table is empty afterwards.
        /// </summary>
        public bool SelectRows(ref tblPortalReportDataTable rdtPortalReport)
        {
            bool blnRetVal = true;
            string strSQL = "";
            string strConnection = "";

            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRetVal = clsConnection.GetConnectionString(ref strConnection);

                SqlConnection cnnData = new SqlConnection(strConnection);
                SqlCommand cmmData = new SqlCommand();
                cmmData.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelectAllPortalReport";
                cmmData.CommandText = strSQL;
                cmmData.Connection = cnnData;

                cnnData.Open();
                rdtPortalReport.Load(cmmData.ExecuteReader());

                if (rdtPortalReport.Rows.Count == 0)
                {
                    blnRetVal = false;
                }

                cnnData.Close();
            }
            catch (SqlException SqlEx)
            {
                blnRetVal = false;
                throw SqlEx;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Deletes the row keyed by vlngWPK. It returns true when the procedure reports at least
        /// one affected row.
        /// </summary>
        public bool DeleteRow(Int64 vlngWPK)
        {
            bool blnRetVal = true;
            string strSQL = "";
            string strConnection = "";
            Int32 intAffectedRows = 0;

            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRetVal = clsConnection.GetConnectionString(ref strConnection);

                SqlConnection cnnData = new SqlConnection(strConnection);
                SqlCommand cmmData = new SqlCommand();
                cmmData.CommandType = CommandType.StoredProcedure;
                strSQL = "spDelete1PortalReport";
                cmmData.CommandText = strSQL;
                cmmData.Parameters.Add("@lngWPK", SqlDbType.BigInt).Value = vlngWPK;
                cmmData.Connection = cnnData;

                cnnData.Open();
                // ExecuteNonQuery returns the number of rows the procedure reports as affected,
                // and this count is the only success signal for the delete.
                intAffectedRows = cmmData.ExecuteNonQuery();

                // Only an exact zero counts as failure: a key with no matching row gives 0 and
                // false, one deleted row gives 1 and true. A negative count, such as the -1
                // reported when no row count is returned, also yields true.
                if (intAffectedRows == 0)
                {
                    blnRetVal = false;
                }

                cnnData.Close();
            }
            catch (SqlException SqlEx)
            {
                blnRetVal = false;
                throw SqlEx;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Removes every row through the delete-all procedure. Calling it on an already empty table
        /// affects 0 rows and returns false, even though nothing went wrong.
        /// </summary>
        public bool DeleteRows()
        {
            bool blnRetVal = true;
            string strSQL = "";
            string strConnection = "";
            Int32 intAffectedRows = 0;

            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRetVal = clsConnection.GetConnectionString(ref strConnection);

                SqlConnection cnnData = new SqlConnection(strConnection);
                SqlCommand cmmData = new SqlCommand();
                cmmData.CommandType = CommandType.StoredProcedure;
                strSQL = "spDeleteAllPortalReport";
                cmmData.CommandText = strSQL;
                cmmData.Connection = cnnData;

                cnnData.Open();
                intAffectedRows = cmmData.ExecuteNonQuery();

                if (intAffectedRows == 0)
                {
                    blnRetVal = false;
                }

                cnnData.Close();
            }
            catch (SqlException SqlEx)
            {
                blnRetVal = false;
                throw SqlEx;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Inserts one row on a connection of its own and writes the key the procedure returns into
        /// rlngWPKRowJustInserted. Success is never read from a row count, so the method returns
        /// the connection-string flag whenever no exception is thrown.
        /// </summary>
        public bool InsertRow(tblPortalReportRow vdrPortalReport, ref Int64 rlngWPKRowJustInserted)
        {
            bool blnRetVal = true;
            string strSQL = "";
            string strConnection = "";
            clsDALPortalReportParameter clsParams = new clsDALPortalReportParameter();

            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRetVal = clsConnection.GetConnectionString(ref strConnection);

                SqlConnection cnnData = new SqlConnection(strConnection);
                SqlCommand cmmData = new SqlCommand();
                cmmData.CommandType = CommandType.StoredProcedure;
                strSQL = "spInsertPortalReport";
                cmmData.CommandText = strSQL;
                // The Insert operation tells the parameter helper which set of parameters to add
                // to the command. The same row with Update builds the update parameters instead.
                clsParams.SetParameter(ref cmmData, vdrPortalReport, clsEnum.enmSQLOperation.Insert);
                cmmData.Connection = cnnData;

                cnnData.Open();
                // The first column of the first result row is unboxed straight to Int64. If the
                // procedure returns no row, or a value of another type such as decimal, the
                // unboxing throws instead of returning.
                rlngWPKRowJustInserted = (Int64)cmmData.ExecuteScalar();

                cnnData.Close();
            }
            catch (SqlException SqlEx)
            {
                blnRetVal = false;
                throw SqlEx;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Transactional insert: the caller supplies an already open connection and its transaction
        /// and keeps ownership of both. Nothing here opens, closes, commits or rolls back, so the
        /// caller decides the outcome of the whole unit of work.
        /// </summary>
        public bool InsertRow(tblPortalReportRow vdrPortalReport, ref Int64 rlngWPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRetVal = true;
            string strSQL = "";
            clsDALPortalReportParameter clsParams = new clsDALPortalReportParameter();

            try
            {
                SqlCommand cmmData = new SqlCommand();
                cmmData.CommandType = CommandType.StoredProcedure;
                strSQL = "spInsertPortalReport";
                cmmData.CommandText = strSQL;
                clsParams.SetParameter(ref cmmData, vdrPortalReport, clsEnum.enmSQLOperation.Insert);
                cmmData.Connection = rcnn;
                // SqlClient requires a command on a connection with a pending local transaction to
                // be enlisted in that transaction. Leaving this out makes execution fail.
                cmmData.Transaction = rtrn;

                // The key is written to the ref argument before the transaction ends, so it refers
                // to a row that disappears if the caller later rolls back.
                rlngWPKRowJustInserted = (Int64)cmmData.ExecuteScalar();
            }
            catch (SqlException SqlEx)
            {
                blnRetVal = false;
                throw SqlEx;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Updates the row described by vdrPortalReport on its own connection. It returns false
        /// when the procedure reports that zero rows changed, for example when the key no longer
        /// exists.
        /// </summary>
        public bool UpdateRow(tblPortalReportRow vdrPortalReport)
        {
            bool blnRetVal = true;
            string strSQL = "";
            string strConnection = "";
            Int32 intAffectedRows = 0;
            clsDALPortalReportParameter clsParams = new clsDALPortalReportParameter();

            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRetVal = clsConnection.GetConnectionString(ref strConnection);

                SqlConnection cnnData = new SqlConnection(strConnection);
                SqlCommand cmmData = new SqlCommand();
                cmmData.CommandType = CommandType.StoredProcedure;
                strSQL = "spUpdatePortalReport";
                cmmData.CommandText = strSQL;
                clsParams.SetParameter(ref cmmData, vdrPortalReport, clsEnum.enmSQLOperation.Update);
                cmmData.Connection = cnnData;

                cnnData.Open();
                intAffectedRows = cmmData.ExecuteNonQuery();

                // As with the deletes, zero affected rows means failure and any other count,
                // negative included, leaves the result true.
                if (intAffectedRows == 0)
                {
                    blnRetVal = false;
                }

                cnnData.Close();
            }
            catch (SqlException SqlEx)
            {
                blnRetVal = false;
                throw SqlEx;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Transactional update on the caller's open connection and transaction. The result starts
        /// as true and is not tied to a connection string, so only a zero row count can make it
        /// false.
        /// </summary>
        public bool UpdateRow(tblPortalReportRow vdrPortalReport, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRetVal = true;
            string strSQL = "";
            Int32 intAffectedRows = 0;
            clsDALPortalReportParameter clsParams = new clsDALPortalReportParameter();

            try
            {
                SqlCommand cmmData = new SqlCommand();
                cmmData.CommandType = CommandType.StoredProcedure;
                strSQL = "spUpdatePortalReport";
                cmmData.CommandText = strSQL;
                clsParams.SetParameter(ref cmmData, vdrPortalReport, clsEnum.enmSQLOperation.Update);
                cmmData.Connection = rcnn;
                cmmData.Transaction = rtrn;

                intAffectedRows = cmmData.ExecuteNonQuery();

                if (intAffectedRows == 0)
                {
                    blnRetVal = false;
                }
            }
            catch (SqlException SqlEx)
            {
                blnRetVal = false;
                throw SqlEx;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Loads the rows linked to the Int32 key vintFK through the named procedure and appends
        /// them to the caller's table. It returns false if the table ends up empty.
        /// </summary>
        public bool SelectByFKEmployee(Int32 vintFK, ref tblPortalReportDataTable rdtPortalReport)
        {
            bool blnRetVal = true;
            string strSQL = "";
            string strConnection = "";

            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRetVal = clsConnection.GetConnectionString(ref strConnection);

                SqlConnection cnnData = new SqlConnection(strConnection);
                SqlCommand cmmData = new SqlCommand();
                cmmData.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelectByFKEmployeeForPortalReportByPortalCompany";
                cmmData.CommandText = strSQL;
                // This foreign key is bound as Int, unlike the BigInt primary key, so the argument
                // is an Int32.
                cmmData.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmmData.Connection = cnnData;

                cnnData.Open();
                rdtPortalReport.Load(cmmData.ExecuteReader());

                if (rdtPortalReport.Rows.Count == 0)
                {
                    blnRetVal = false;
                }

                cnnData.Close();
            }
            catch (SqlException SqlEx)
            {
                blnRetVal = false;
                throw SqlEx;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Same shape as SelectByFKEmployee but runs the company procedure, appending matches to
        /// the caller's table and returning false only when the table is empty afterwards.
        /// </summary>
        public bool SelectByFKCompany(Int32 vintFK, ref tblPortalReportDataTable rdtPortalReport)
        {
            bool blnRetVal = true;
            string strSQL = "";
            string strConnection = "";

            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRetVal = clsConnection.GetConnectionString(ref strConnection);

                SqlConnection cnnData = new SqlConnection(strConnection);
                SqlCommand cmmData = new SqlCommand();
                cmmData.CommandType = CommandType.StoredProcedure;
                strSQL = "spSelectByFKForPortalReportByPortalCompany";
                cmmData.CommandText = strSQL;
                cmmData.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmmData.Connection = cnnData;

                cnnData.Open();
                rdtPortalReport.Load(cmmData.ExecuteReader());

                if (rdtPortalReport.Rows.Count == 0)
                {
                    blnRetVal = false;
                }

                cnnData.Close();
            }
            catch (SqlException SqlEx)
            {
                blnRetVal = false;
                throw SqlEx;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Deletes every row tied to the Int32 key vintFK through the company procedure. The
        /// affected count decides the result, so a key with no rows returns false.
        /// </summary>
        public bool DeleteByFKCompany(Int32 vintFK)
        {
            bool blnRetVal = true;
            string strSQL = "";
            string strConnection = "";
            Int32 intAffectedRows = 0;

            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRetVal = clsConnection.GetConnectionString(ref strConnection);

                SqlConnection cnnData = new SqlConnection(strConnection);
                SqlCommand cmmData = new SqlCommand();
                cmmData.CommandType = CommandType.StoredProcedure;
                strSQL = "spDeleteByFKForPortalReportByPortalCompany";
                cmmData.CommandText = strSQL;
                cmmData.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmmData.Connection = cnnData;

                cnnData.Open();
                intAffectedRows = cmmData.ExecuteNonQuery();

                if (intAffectedRows == 0)
                {
                    blnRetVal = false;
                }

                cnnData.Close();
            }
            catch (SqlException SqlEx)
            {
                blnRetVal = false;
                throw SqlEx;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Employee counterpart of DeleteByFKCompany, with the same Int32 key binding and the same
        /// zero-count rule.
        /// </summary>
        public bool DeleteByFKEmployee(Int32 vintFK)
        {
            bool blnRetVal = true;
            string strSQL = "";
            string strConnection = "";
            Int32 intAffectedRows = 0;

            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRetVal = clsConnection.GetConnectionString(ref strConnection);

                SqlConnection cnnData = new SqlConnection(strConnection);
                SqlCommand cmmData = new SqlCommand();
                cmmData.CommandType = CommandType.StoredProcedure;
                strSQL = "spDeleteByFKForPortalReportByPortalEmployee";
                cmmData.CommandText = strSQL;
                cmmData.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmmData.Connection = cnnData;

                cnnData.Open();
                intAffectedRows = cmmData.ExecuteNonQuery();

                // Deleting 4 linked rows gives a count of 4 and true, and a key with no linked
                // rows gives 0 and false.
                if (intAffectedRows == 0)
                {
                    blnRetVal = false;
                }

                cnnData.Close();
            }
            catch (SqlException SqlEx)
            {
                blnRetVal = false;
                throw SqlEx;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }
        #endregion

        #region "Private methods"
        #endregion
    }
}
