/*
 * Performs selection key database work through stored procedures: reading one key, all keys or a
 * user's keys into a caller-supplied table, deleting by key, all at once, by user or by user and
 * operation, and inserting or updating a single typed row. Each standalone method gets a
 * connection string from clsConnection, opens a fresh connection, runs one command and closes it.
 * The insert and update overloads that take a connection and transaction run on the caller's
 * connection instead, so several writes can commit or roll back together. Insert and update hand
 * parameter binding to clsDALSelectionKeyParameter, keyed by the SQL operation. Every catch
 * rethrows, so the returned flag reflects only the connection-string result, empty results or zero
 * affected rows.
 */
using System;
using System.Data.SqlClient;
using System.Data;

using BELNETIX;
using DraleRix.Payroll.Enums;

namespace BELNETIX
{
    public class clsDALSelectionKey
    {
        /// <summary>
        /// Loads one selection key by primary key. The result is the GetConnectionString result
        /// unless the table is empty after loading, in which case it is false.
        /// </summary>
        public bool SelectRow(int vintPK, ref dstSelectionKey.tblSelectionKeyDataTable rdtSelectionKey)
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
                strObjectName = "spSelect1SelectionKey";
                cmd.CommandText = strObjectName;
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cmd.Connection = conn;
                // The connection is opened and closed explicitly here rather than inside a using
                // block.
                conn.Open();
                // Load merges into existing contents, so rows already in rdtSelectionKey count
                // toward the found check.
                rdtSelectionKey.Load(cmd.ExecuteReader());
                if (rdtSelectionKey.Rows.Count == 0)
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

        /// <summary>
        /// Loads all selection keys; returns false when the table holds no rows afterwards.
        /// </summary>
        public bool SelectRows(ref dstSelectionKey.tblSelectionKeyDataTable rdtSelectionKey)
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
                strObjectName = "spSelectAllSelectionKey";
                cmd.CommandText = strObjectName;
                cmd.Connection = conn;
                conn.Open();
                rdtSelectionKey.Load(cmd.ExecuteReader());
                if (rdtSelectionKey.Rows.Count == 0)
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

        /// <summary>
        /// Deletes one selection key by primary key and returns false when the procedure reports
        /// zero affected rows.
        /// </summary>
        public bool DeleteRow(int vintPK)
        {
            bool blnSuccess = true;
            string strObjectName = "";
            string strConnString = "";
            int intRowsAffected = 0;
            try
            {
                clsConnection objCon = new clsConnection();
                blnSuccess = objCon.GetConnectionString(ref strConnString);
                SqlConnection conn = new SqlConnection(strConnString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strObjectName = "spDelete1SelectionKey";
                cmd.CommandText = strObjectName;
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cmd.Connection = conn;
                conn.Open();
                intRowsAffected = cmd.ExecuteNonQuery();
                // Only an exact 0 counts as failure. ExecuteNonQuery returns -1 when the procedure
                // suppresses row counts, which still yields true, and any count of 1 or more
                // passes as well.
                if (intRowsAffected == 0)
                {
                    blnSuccess = false;
                }
                conn.Close();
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
        /// Deletes every selection key through one procedure. When the procedure reports 0 affected
        /// rows, for instance with no keys present, the method returns false without throwing.
        /// </summary>
        public bool DeleteRows()
        {
            bool blnSuccess = true;
            string strObjectName = "";
            string strConnString = "";
            int intRowsAffected = 0;
            try
            {
                clsConnection objCon = new clsConnection();
                blnSuccess = objCon.GetConnectionString(ref strConnString);
                SqlConnection conn = new SqlConnection(strConnString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strObjectName = "spDeleteAllSelectionKey";
                cmd.CommandText = strObjectName;
                cmd.Connection = conn;
                conn.Open();
                intRowsAffected = cmd.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnSuccess = false;
                }
                conn.Close();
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
        /// Inserts one row on its own connection and writes the new key back through
        /// rintPKRowJustInserted. No row count is checked, so the return is just the
        /// connection-string result.
        /// </summary>
        public bool InsertRow(dstSelectionKey.tblSelectionKeyRow vdrSelectionKey, ref int rintPKRowJustInserted)
        {
            bool blnSuccess = true;
            string strObjectName = "";
            string strConnString = "";
            clsDALSelectionKeyParameter objParam = new clsDALSelectionKeyParameter();
            try
            {
                clsConnection objCon = new clsConnection();
                blnSuccess = objCon.GetConnectionString(ref strConnString);
                SqlConnection conn = new SqlConnection(strConnString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strObjectName = "spInsertSelectionKey";
                cmd.CommandText = strObjectName;
                // SetParameter fills cmd's parameters from vdrSelectionKey for the Insert
                // operation; it receives cmd by ref and must run before the command executes.
                objParam.SetParameter(ref cmd, vdrSelectionKey, clsEnum.enmSQLOperation.Insert);
                cmd.Connection = conn;
                conn.Open();
                // ExecuteScalar returns the first column of the first result row. The cast throws
                // if that value is not a boxed int or no row comes back, leaving
                // rintPKRowJustInserted unchanged.
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();
                conn.Close();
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
        /// Transactional insert: the caller must pass an already open connection and its
        /// transaction, and stays responsible for committing, rolling back and closing them. This
        /// method neither opens nor closes rcnn.
        /// </summary>
        public bool InsertRow(dstSelectionKey.tblSelectionKeyRow vdrSelectionKey, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            string strObjectName = "";
            clsDALSelectionKeyParameter objParam = new clsDALSelectionKeyParameter();
            try
            {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strObjectName = "spInsertSelectionKey";
                cmd.CommandText = strObjectName;
                objParam.SetParameter(ref cmd, vdrSelectionKey, clsEnum.enmSQLOperation.Insert);
                cmd.Connection = rcnn;
                // SqlCommand requires this assignment when the connection has a pending local
                // transaction; otherwise execution throws.
                cmd.Transaction = rtrn;
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();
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
        /// Updates one row on its own connection and returns false when the procedure reports zero
        /// affected rows.
        /// </summary>
        public bool UpdateRow(dstSelectionKey.tblSelectionKeyRow vdrSelectionKey)
        {
            bool blnSuccess = true;
            string strObjectName = "";
            string strConnString = "";
            int intRowsAffected = 0;
            clsDALSelectionKeyParameter objParam = new clsDALSelectionKeyParameter();
            try
            {
                clsConnection objCon = new clsConnection();
                blnSuccess = objCon.GetConnectionString(ref strConnString);
                SqlConnection conn = new SqlConnection(strConnString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strObjectName = "spUpdateSelectionKey";
                cmd.CommandText = strObjectName;
                objParam.SetParameter(ref cmd, vdrSelectionKey, clsEnum.enmSQLOperation.Update);
                cmd.Connection = conn;
                conn.Open();
                intRowsAffected = cmd.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnSuccess = false;
                }
                conn.Close();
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
        /// Transactional update on the caller's open connection and transaction. A zero count
        /// returns false but does not roll back, so the caller decides whether to abort the
        /// transaction.
        /// </summary>
        public bool UpdateRow(dstSelectionKey.tblSelectionKeyRow vdrSelectionKey, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            string strObjectName = "";
            int intRowsAffected = 0;
            clsDALSelectionKeyParameter objParam = new clsDALSelectionKeyParameter();
            try
            {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strObjectName = "spUpdateSelectionKey";
                cmd.CommandText = strObjectName;
                objParam.SetParameter(ref cmd, vdrSelectionKey, clsEnum.enmSQLOperation.Update);
                cmd.Connection = rcnn;
                cmd.Transaction = rtrn;
                intRowsAffected = cmd.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnSuccess = false;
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

        public bool SelectByFKUser(int vintFK, ref dstSelectionKey.tblSelectionKeyDataTable rdtSelectionKey)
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
                strObjectName = "spSelectByFKForSelectionKeyByUser";
                cmd.CommandText = strObjectName;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = conn;
                conn.Open();
                rdtSelectionKey.Load(cmd.ExecuteReader());
                if (rdtSelectionKey.Rows.Count == 0)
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

        /// <summary>
        /// Deletes the selection keys for the given user foreign key and returns false when the
        /// procedure reports no affected rows.
        /// </summary>
        public bool DeleteByFKUser(int vintFK)
        {
            bool blnSuccess = true;
            string strObjectName = "";
            string strConnString = "";
            int intRowsAffected = 0;
            try
            {
                clsConnection objCon = new clsConnection();
                blnSuccess = objCon.GetConnectionString(ref strConnString);
                SqlConnection conn = new SqlConnection(strConnString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strObjectName = "spDeleteByFKForSelectionKeyByUser";
                cmd.CommandText = strObjectName;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = conn;
                conn.Open();
                intRowsAffected = cmd.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnSuccess = false;
                }
                conn.Close();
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
        /// Deletes a user's selection keys narrowed by operation, passing both the user key and the
        /// operation value to the procedure.
        /// </summary>
        public bool DeleteByFKUserAndOperation(int vintFK, SelectionOperation vintenmOperation)
        {
            bool blnSuccess = true;
            string strObjectName = "";
            string strConnString = "";
            int intRowsAffected = 0;
            try
            {
                clsConnection objCon = new clsConnection();
                blnSuccess = objCon.GetConnectionString(ref strConnString);
                SqlConnection conn = new SqlConnection(strConnString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strObjectName = "spxDeleteByFKForSelectionKeyByUserAndOperation";
                cmd.CommandText = strObjectName;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                // The enum is assigned directly to an Int parameter, so the procedure receives its
                // underlying integer value.
                cmd.Parameters.Add("@lngOperation", SqlDbType.Int).Value = vintenmOperation;
                cmd.Connection = conn;
                conn.Open();
                intRowsAffected = cmd.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnSuccess = false;
                }
                conn.Close();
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
