/*
 * Runs the portal user session stored procedures against SQL Server, one procedure per method, and
 * reports the outcome as a bool. Each self-contained method gets a connection string from
 * clsConnection, opens its own SqlConnection and, for reads, loads the reader into the caller's
 * typed DataTable, returning false when the table ends up empty. Deletes and updates return false
 * when ExecuteNonQuery reports exactly zero affected rows. Insert and update build their parameter
 * list through clsDALPortalUserSessionParameter.SetParameter, and each has an overload that runs
 * on a connection and transaction the caller supplies, without opening or closing it, so several
 * writes can commit or roll back together. Exceptions are rethrown to the caller.
 */
using System;
using System.Data;
using System.Data.SqlClient;

using static IxneRex.Datasets.Standard.dstPortalUserSession;

namespace IxneRex
{
    public class clsDALPortalUserSession
    {
        /// <summary>
        /// Looks up sessions by e-mail address and an integer status, filling the caller's table by
        /// ref; returns false when the table holds no rows afterwards.
        /// </summary>
        public bool SelectRowByEmailAddressAndStatus(string vstrEmailAddress,
                                                     int vintStatus,
                                                     ref tblPortalUserSessionDataTable rdtPortalUserSession)
        {
            bool blnResult = true;
            string strStoredProcedureName = "";
            string strConnectionString = "";

            try
            {
                clsConnection clsConnection = new clsConnection();
                // Fills strConnectionString by ref; the bool it returns is stored in blnResult but
                // is overwritten by the row-count check below.
                blnResult = clsConnection.GetConnectionString(ref strConnectionString);

                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                
                strStoredProcedureName = "spxSelectPortalUserSessionByEmailAddressAndStatus";
                cmd.CommandText = strStoredProcedureName;
                
                cmd.Parameters.Add("@strEmailAddress", SqlDbType.NVarChar).Value = vstrEmailAddress;
                cmd.Parameters.Add("@lngenmStatus ", SqlDbType.Int).Value = vintStatus;
                
                cmd.Connection = cnn;
                cnn.Open();
                
                // DataTable.Load reads the reader to its end and closes it, and adds to any rows
                // already in the table, so pass an empty table if the false-on-empty result is to
                // mean "nothing found".
                rdtPortalUserSession.Load(cmd.ExecuteReader());
                
                // The test counts every row in the table, not only the ones just loaded; a table
                // that already held 2 rows gives true even when the procedure returns none.
                if (rdtPortalUserSession.Rows.Count == 0)
                {
                    blnResult = false;
                }
                cnn.Close();
            }
            catch (SqlException exc)
            {
                blnResult = false;
                throw exc;
            }
            catch (Exception e)
            {
                blnResult = false;
                throw e;
            }

            return blnResult;
        }

        /// <summary>
        /// Looks up sessions matching both an e-mail address and a refresh token; same empty-table
        /// rule as above.
        /// </summary>
        public bool SelectRowByEmailAddressAndRefreshToken(string vstrEmailAddress,
                                                           string vstrRefreshToken,
                                                           ref tblPortalUserSessionDataTable rdtPortalUserSession)
        {
            bool blnResult = true;
            string strStoredProcedureName = "";
            string strConnectionString = "";

            try
            {
                clsConnection clsConnection = new clsConnection();
                blnResult = clsConnection.GetConnectionString(ref strConnectionString);

                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strStoredProcedureName = "spxSelectPortalUserSessionByEmailAddressAndRefreshToken";
                cmd.CommandText = strStoredProcedureName;

                cmd.Parameters.Add("@strEmailAddress", SqlDbType.NVarChar).Value = vstrEmailAddress;
                // The token is passed as an NVarChar string under the parameter name the procedure
                // expects.
                cmd.Parameters.Add("@lngRefreshToken", SqlDbType.NVarChar).Value = vstrRefreshToken;

                cmd.Connection = cnn;
                cnn.Open();

                rdtPortalUserSession.Load(cmd.ExecuteReader());

                if (rdtPortalUserSession.Rows.Count == 0)
                {
                    blnResult = false;
                }
                cnn.Close();
            }
            catch (SqlException exc)
            {
                blnResult = false;
                throw exc;
            }
            catch (Exception e)
            {
                blnResult = false;
                throw e;
            }

            return blnResult;
        }

        /// <summary>
        /// Loads the single session whose 64-bit key is vlngWPK; false when the table stays empty.
        /// </summary>
        public bool SelectRow(long vlngWPK, ref tblPortalUserSessionDataTable rdtPortalUserSession)
        {
            bool blnResult = true;
            string strStoredProcedureName = "";
            string strConnectionString = "";

            try
            {
                clsConnection clsConnection = new clsConnection();
                blnResult = clsConnection.GetConnectionString(ref strConnectionString);

                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strStoredProcedureName = "spSelect1PortalUserSession";
                cmd.CommandText = strStoredProcedureName;

                cmd.Parameters.Add("@lngWPK", SqlDbType.BigInt).Value = vlngWPK;
                cmd.Connection = cnn;
                cnn.Open();
                rdtPortalUserSession.Load(cmd.ExecuteReader());
                if (rdtPortalUserSession.Rows.Count == 0)
                {
                    blnResult = false;
                }
                cnn.Close();
            }
            catch (SqlException exc)
            {
                blnResult = false;
                throw exc;
            }
            catch (Exception e)
            {
                blnResult = false;
                throw e;
            }

            return blnResult;
        }

        /// <summary>
        /// Loads every session row; false only when the resulting table is empty.
        /// </summary>
        public bool SelectRows(ref tblPortalUserSessionDataTable rdtPortalUserSession)
        {
            bool blnResult = true;
            string strStoredProcedureName = "";
            string strConnectionString = "";

            try
            {
                clsConnection clsConnection = new clsConnection();
                blnResult = clsConnection.GetConnectionString(ref strConnectionString);

                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strStoredProcedureName = "spSelectAllPortalUserSession";
                cmd.CommandText = strStoredProcedureName;

                cmd.Connection = cnn;
                cnn.Open();
                rdtPortalUserSession.Load(cmd.ExecuteReader());
                if (rdtPortalUserSession.Rows.Count == 0)
                {
                    blnResult = false;
                }
                cnn.Close();
            }
            catch (SqlException exc)
            {
                blnResult = false;
                throw exc;
            }
            catch (Exception e)
            {
                blnResult = false;
                throw e;
            }

            return blnResult;
        }

        /// <summary>
        /// Deletes one session by key and returns false when the procedure reports no row deleted.
        /// </summary>
        public bool DeleteRow(long vlngWPK)
        {
            bool blnResult = true;
            string strStoredProcedureName = "";
            string strConnectionString = "";

            int intNoOfRowsDeleted = 0;

            try
            {
                clsConnection clsConnection = new clsConnection();
                blnResult = clsConnection.GetConnectionString(ref strConnectionString);

                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strStoredProcedureName = "spDelete1PortalUserSession";
                cmd.CommandText = strStoredProcedureName;

                cmd.Parameters.Add("@lngWPK", SqlDbType.BigInt).Value = vlngWPK;

                cmd.Connection = cnn;
                cnn.Open();
                intNoOfRowsDeleted = cmd.ExecuteNonQuery();
                // Only an exact 0 yields false; if the procedure sets NOCOUNT ON, ExecuteNonQuery
                // returns -1, which counts as success whether or not a row was removed.
                if (intNoOfRowsDeleted == 0)
                {
                    blnResult = false;
                }

                cnn.Close();
            }
            catch (SqlException exc)
            {
                blnResult = false;
                throw exc;
            }
            catch (Exception e)
            {
                blnResult = false;
                throw e;
            }

            return blnResult;

        }

        /// <summary>
        /// Deletes all sessions; false when the procedure reports zero rows affected, as happens
        /// when the table is already empty.
        /// </summary>
        public bool DeleteRows()
        {
            bool blnResult = true;
            string strStoredProcedureName = "";
            string strConnectionString = "";

            int intNoOfRowsDeleted = 0;

            try
            {
                clsConnection clsConnection = new clsConnection();
                blnResult = clsConnection.GetConnectionString(ref strConnectionString);

                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strStoredProcedureName = "spDeleteAllPortalUserSession";
                cmd.CommandText = strStoredProcedureName;

                cmd.Connection = cnn;
                cnn.Open();
                intNoOfRowsDeleted = cmd.ExecuteNonQuery();
                if (intNoOfRowsDeleted == 0)
                {
                    blnResult = false;
                }

                cnn.Close();
            }
            catch (SqlException exc)
            {
                blnResult = false;
                throw exc;
            }
            catch (Exception e)
            {
                blnResult = false;
                throw e;
            }

            return blnResult;

        }

        /// <summary>
        /// Inserts a session on its own connection and passes the new row's key back through
        /// rlngWPKRowJustInserted.
        /// </summary>
        public bool InsertRow(tblPortalUserSessionRow vdrPortalUserSession,
                              ref Int64 rlngWPKRowJustInserted)
        {
            bool blnResult = true;
            string strStoredProcedureName = "";
            string strConnectionString = "";

            clsDALPortalUserSessionParameter clsDALPortalUserSessionParameter = 
                                                        new clsDALPortalUserSessionParameter();
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnResult = clsConnection.GetConnectionString(ref strConnectionString);

                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strStoredProcedureName = "spInsertPortalUserSession";
                cmd.CommandText = strStoredProcedureName;

                // The Insert operation is passed so the parameter builder prepares the command for
                // spInsertPortalUserSession.
                clsDALPortalUserSessionParameter.SetParameter(ref cmd, vdrPortalUserSession,
                                                              clsEnum.enmSQLOperation.Insert);

                cmd.Connection = cnn;
                cnn.Open();
                // ExecuteScalar returns the first column of the first row; the unboxing cast needs
                // a non-null bigint, so DBNull or another numeric type throws InvalidCastException
                // and a missing result throws NullReferenceException.
                rlngWPKRowJustInserted = (Int64)cmd.ExecuteScalar();
                cnn.Close();
            }
            catch (SqlException exc)
            {
                blnResult = false;
                throw exc;
            }
            catch (Exception e)
            {
                blnResult = false;
                throw e;
            }

            // No affected-row check is made for inserts; reaching here with no exception means
            // true.
            return blnResult;

        }

        /// <summary>
        /// Transactional insert: the caller owns rcnn and rtrn, must have opened the connection and
        /// begun the transaction, and commits or rolls back afterwards; this method never opens or
        /// closes the connection.
        /// </summary>
        public bool InsertRow(tblPortalUserSessionRow vdrPortalUserSession,
                              ref Int64 rlngWPKRowJustInserted,
                              ref SqlConnection rcnn, 
                              ref SqlTransaction rtrn)
        {
            bool blnResult = true;
            string strStoredProcedureName = "";

            clsDALPortalUserSessionParameter clsDALPortalUserSessionParameter =
                                                        new clsDALPortalUserSessionParameter();
            try
            {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strStoredProcedureName = "spInsertPortalUserSession";
                cmd.CommandText = strStoredProcedureName;

                clsDALPortalUserSessionParameter.SetParameter(ref cmd, 
                                                              vdrPortalUserSession,
                                                              clsEnum.enmSQLOperation.Insert);

                cmd.Connection = rcnn;
                // SqlCommand throws if a command runs on a connection with a pending local
                // transaction without that transaction set, so this assignment is required.
                cmd.Transaction = rtrn;
                rlngWPKRowJustInserted = (Int64)cmd.ExecuteScalar();
            }
            catch (SqlException exc)
            {
                blnResult = false;
                throw exc;
            }
            catch (Exception e)
            {
                blnResult = false;
                throw e;
            }

            return blnResult;
        }

        /// <summary>
        /// Updates a session on its own connection and returns false when the procedure reports
        /// zero rows updated, for example when no row has the given key.
        /// </summary>
        public bool UpdateRow(tblPortalUserSessionRow vdrPortalUserSession)
        {
            bool blnResult = true;
            string strStoredProcedureName = "";
            string strConnectionString = "";

            int intNoOfRowsUpdated = 0;

            clsDALPortalUserSessionParameter clsDALPortalUserSessionParameter = 
                                                        new clsDALPortalUserSessionParameter();
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnResult = clsConnection.GetConnectionString(ref strConnectionString);

                SqlConnection cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strStoredProcedureName = "spUpdatePortalUserSession";
                cmd.CommandText = strStoredProcedureName;
                clsDALPortalUserSessionParameter.SetParameter(ref cmd, 
                                                              vdrPortalUserSession,
                                                              clsEnum.enmSQLOperation.Update);

                cmd.Connection = cnn;
                cnn.Open();
                intNoOfRowsUpdated = cmd.ExecuteNonQuery();
                if (intNoOfRowsUpdated == 0)
                {
                    blnResult = false;
                }
                cnn.Close();

            }
            catch (SqlException exc)
            {
                blnResult = false;
                throw exc;
            }
            catch (Exception e)
            {
                blnResult = false;
                throw e;
            }

            return blnResult;

        }

        /// <summary>
        /// Transactional update on the caller's open connection and transaction, which stay open
        /// afterwards.
        /// </summary>
        public bool UpdateRow(tblPortalUserSessionRow vdrPortalUserSession, 
                              ref SqlConnection rcnn,
                              ref SqlTransaction rtrn)
        {
            bool blnResult = true;
            string strStoredProcedureName = "";
            int intNoOfRowsUpdated = 0;

            clsDALPortalUserSessionParameter clsDALPortalUserSessionParameter =
                                                        new clsDALPortalUserSessionParameter();
            try
            {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strStoredProcedureName = "spUpdatePortalUserSession";
                cmd.CommandText = strStoredProcedureName;
                clsDALPortalUserSessionParameter.SetParameter(ref cmd, 
                                                              vdrPortalUserSession,
                                                              clsEnum.enmSQLOperation.Update);
                cmd.Connection = rcnn;
                cmd.Transaction = rtrn;
                intNoOfRowsUpdated = cmd.ExecuteNonQuery();
                // A zero count gives false but leaves the transaction as it is; whether to roll
                // back is up to the caller.
                if (intNoOfRowsUpdated == 0)
                {
                    blnResult = false;
                }
            }
            catch (SqlException exc)
            {
                blnResult = false;
                throw exc;
            }
            catch (Exception e)
            {
                blnResult = false;
                throw e;
            }

            return blnResult;
        }
    }
}
