/*
 * Reads and writes rows of the portal user-to-company link table in SQL Server through stored
 * procedures, using the typed tblPortalUserToCompanyDataTable and tblPortalUserToCompanyRow types.
 * Methods that take no connection arguments get a connection string from clsConnection and open a
 * SqlConnection inside a using block, so the connection is disposed even when an exception
 * escapes. Reads append to a caller-supplied table, deletes and updates judge success by the
 * affected-row count, and inserts return the new key through a ref argument. Transactional
 * overloads of insert and update run on a connection and transaction the caller owns. The lookup
 * and delete methods filter on either the company key or the user key, both bound as BigInt.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using static IxneRex.Datasets.Standard.dstPortalUserToCompany;

namespace IxneRex
{
    /// <summary>
    /// Stateless data-access class for the user-to-company links, with no fields, so calls share
    /// nothing and may be made from a fresh or a reused instance.
    /// </summary>
    public class clsDALPortalUserToCompany
    {
        #region "Public methods"
        /// <summary>
        /// Loads the link row keyed by vlngWPK into the caller's table. It returns false when the
        /// table is empty after the load.
        /// </summary>
        public bool SelectRow(Int64 vlngWPK, ref tblPortalUserToCompanyDataTable rdtPortalUserToCompany)
        {
            // The result is replaced by the flag from GetConnectionString and afterwards can only
            // fall to false, so a false from that call carries through to the return value.
            bool blnRetVal = true;
            string strSQL = "";
            string strConnection = "";

            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRetVal = clsConnection.GetConnectionString(ref strConnection);

                // The using block disposes the connection on every exit path, including a thrown
                // exception, so the connection is released even when the explicit Close below is
                // skipped.
                using (SqlConnection cnnData = new SqlConnection(strConnection))
                {
                    SqlCommand cmmData = new SqlCommand();
                    cmmData.CommandType = CommandType.StoredProcedure;
                    strSQL = "spSelect1PortalUserToCompany";
                    cmmData.CommandText = strSQL;
                    // The WPK key is bound as BigInt, matching the Int64 argument.
                    cmmData.Parameters.Add("@lngWPK", SqlDbType.BigInt).Value = vlngWPK;
                    cmmData.Connection = cnnData;

                    cnnData.Open();
                    // Load appends to or merges with the caller's existing rows, so results from
                    // earlier calls stay in the table unless the caller clears it.
                    rdtPortalUserToCompany.Load(cmmData.ExecuteReader());

                    // The test is on the table's total row count. A table that already held 2 rows
                    // passes even if this query matched nothing.
                    if (rdtPortalUserToCompany.Rows.Count == 0)
                    {
                        blnRetVal = false;
                    }

                    // Closes on the normal path, and disposal at the end of the using block then
                    // has nothing left to close.
                    cnnData.Close();
                }
            }
            catch (SqlException SqlEx)
            {
                // Both handlers rethrow, so failures surface as exceptions and never as a false
                // result.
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
        /// Appends every row from the select-all procedure to the caller's table, returning false
        /// only when the table is empty afterwards.
        /// </summary>
        public bool SelectRows(ref tblPortalUserToCompanyDataTable rdtPortalUserToCompany)
        {
            bool blnRetVal = true;
            string strSQL = "";
            string strConnection = "";

            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRetVal = clsConnection.GetConnectionString(ref strConnection);

                using (SqlConnection cnnData = new SqlConnection(strConnection))
                {
                    SqlCommand cmmData = new SqlCommand();
                    cmmData.CommandType = CommandType.StoredProcedure;
                    strSQL = "spSelectAllPortalUserToCompany";
                    cmmData.CommandText = strSQL;
                    cmmData.Connection = cnnData;

                    cnnData.Open();
                    rdtPortalUserToCompany.Load(cmmData.ExecuteReader());

                    if (rdtPortalUserToCompany.Rows.Count == 0)
                    {
                        blnRetVal = false;
                    }

                    cnnData.Close();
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
        /// Deletes the link row keyed by vlngWPK and reports through the affected-row count whether
        /// anything was removed.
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

                using (SqlConnection cnnData = new SqlConnection(strConnection))
                {
                    SqlCommand cmmData = new SqlCommand();
                    cmmData.CommandType = CommandType.StoredProcedure;
                    strSQL = "spDelete1PortalUserToCompany";
                    cmmData.CommandText = strSQL;
                    cmmData.Parameters.Add("@lngWPK", SqlDbType.BigInt).Value = vlngWPK;
                    cmmData.Connection = cnnData;

                    cnnData.Open();
                    intAffectedRows = cmmData.ExecuteNonQuery();

                    // Zero means no matching row, giving false. One removed row gives true, and so
                    // does a negative count such as -1, because only exact zero is treated as
                    // failure.
                    if (intAffectedRows == 0)
                    {
                        blnRetVal = false;
                    }

                    cnnData.Close();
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
        /// Deletes all link rows. When the table is already empty the count is 0 and the method
        /// returns false even though no error happened.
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

                using (SqlConnection cnnData = new SqlConnection(strConnection))
                {
                    SqlCommand cmmData = new SqlCommand();
                    cmmData.CommandType = CommandType.StoredProcedure;
                    strSQL = "spDeleteAllPortalUserToCompany";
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
        /// Inserts one link row on its own connection and writes the returned key into
        /// rlngWPKRowJustInserted. Success does not depend on any count: without an exception the
        /// method returns the connection-string flag.
        /// </summary>
        public bool InsertRow(tblPortalUserToCompanyRow vdrPortalUserToCompany, ref Int64 rlngWPKRowJustInserted)
        {
            bool blnRetVal = true;
            string strSQL = "";
            string strConnection = "";
            clsDALPortalUserToCompanyParameter clsParams = new clsDALPortalUserToCompanyParameter();

            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRetVal = clsConnection.GetConnectionString(ref strConnection);

                using (SqlConnection cnnData = new SqlConnection(strConnection))
                {
                    SqlCommand cmmData = new SqlCommand();
                    cmmData.CommandType = CommandType.StoredProcedure;
                    strSQL = "spInsertPortalUserToCompany";
                    cmmData.CommandText = strSQL;
                    // The parameter helper reads vdrPortalUserToCompany and adds the insert
                    // parameters to the command. It must run before execution, because the command
                    // has no parameters until then.
                    clsParams.SetParameter(ref cmmData, vdrPortalUserToCompany, clsEnum.enmSQLOperation.Insert);
                    cmmData.Connection = cnnData;

                    cnnData.Open();
                    // The scalar result is unboxed directly to Int64. A null result or a non-Int64
                    // value such as decimal raises an exception here, and the key argument is left
                    // unchanged.
                    rlngWPKRowJustInserted = (Int64)cmmData.ExecuteScalar();

                    cnnData.Close();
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
        /// Transactional insert: the caller passes an open connection and its active transaction
        /// and remains responsible for opening, committing or rolling back and closing them. This
        /// overload does none of those things.
        /// </summary>
        public bool InsertRow(tblPortalUserToCompanyRow vdrPortalUserToCompany, ref Int64 rlngWPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRetVal = true;
            string strSQL = "";
            clsDALPortalUserToCompanyParameter clsParams = new clsDALPortalUserToCompanyParameter();

            try
            {
                SqlCommand cmmData = new SqlCommand();
                cmmData.CommandType = CommandType.StoredProcedure;
                strSQL = "spInsertPortalUserToCompany";
                cmmData.CommandText = strSQL;
                clsParams.SetParameter(ref cmmData, vdrPortalUserToCompany, clsEnum.enmSQLOperation.Insert);
                cmmData.Connection = rcnn;
                // A command on a connection that has a pending local transaction must carry that
                // transaction, or SqlClient rejects the execution.
                cmmData.Transaction = rtrn;

                // The key is handed back while the transaction is still open. If the caller rolls
                // back, the row it points to no longer exists.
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
        /// Updates the link row described by vdrPortalUserToCompany on its own connection. It
        /// returns false when the procedure reports zero changed rows.
        /// </summary>
        public bool UpdateRow(tblPortalUserToCompanyRow vdrPortalUserToCompany)
        {
            bool blnRetVal = true;
            string strSQL = "";
            string strConnection = "";
            Int32 intAffectedRows = 0;
            clsDALPortalUserToCompanyParameter clsParams = new clsDALPortalUserToCompanyParameter();

            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRetVal = clsConnection.GetConnectionString(ref strConnection);

                using (SqlConnection cnnData = new SqlConnection(strConnection))
                {
                    SqlCommand cmmData = new SqlCommand();
                    cmmData.CommandType = CommandType.StoredProcedure;
                    strSQL = "spUpdatePortalUserToCompany";
                    cmmData.CommandText = strSQL;
                    // The Update operation selects the update parameter set from the helper, so
                    // the same row object serves both insert and update.
                    clsParams.SetParameter(ref cmmData, vdrPortalUserToCompany, clsEnum.enmSQLOperation.Update);
                    cmmData.Connection = cnnData;

                    cnnData.Open();
                    intAffectedRows = cmmData.ExecuteNonQuery();

                    // Only exact zero is treated as failure. An update of a missing key gives 0
                    // and false, and one changed row gives 1 and true.
                    if (intAffectedRows == 0)
                    {
                        blnRetVal = false;
                    }

                    cnnData.Close();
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
        /// Transactional update on the caller's connection and transaction. The result is decided
        /// only by the affected-row count, because no connection string is fetched here.
        /// </summary>
        public bool UpdateRow(tblPortalUserToCompanyRow vdrPortalUserToCompany, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRetVal = true;
            string strSQL = "";
            Int32 intAffectedRows = 0;
            clsDALPortalUserToCompanyParameter clsParams = new clsDALPortalUserToCompanyParameter();

            try
            {
                SqlCommand cmmData = new SqlCommand();
                cmmData.CommandType = CommandType.StoredProcedure;
                strSQL = "spUpdatePortalUserToCompany";
                cmmData.CommandText = strSQL;
                clsParams.SetParameter(ref cmmData, vdrPortalUserToCompany, clsEnum.enmSQLOperation.Update);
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
        /// Appends to the caller's table every link row whose company key equals vlngWFK, returning
        /// false when the table is empty afterwards.
        /// </summary>
        public bool SelectByWFKPortalCompany(Int64 vlngWFK, ref tblPortalUserToCompanyDataTable rdtPortalUserToCompany)
        {
            bool blnRetVal = true;
            string strSQL = "";
            string strConnection = "";

            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRetVal = clsConnection.GetConnectionString(ref strConnection);

                using (SqlConnection cnnData = new SqlConnection(strConnection))
                {
                    SqlCommand cmmData = new SqlCommand();
                    cmmData.CommandType = CommandType.StoredProcedure;
                    strSQL = "spSelectByWFKForPortalUserToCompanyByPortalCompany";
                    cmmData.CommandText = strSQL;
                    // Both WFK filters bind their key as BigInt under the same parameter name,
                    // @lngWFK, and only the procedure name differs between the company and user
                    // variants.
                    cmmData.Parameters.Add("@lngWFK", SqlDbType.BigInt).Value = vlngWFK;
                    cmmData.Connection = cnnData;

                    cnnData.Open();
                    rdtPortalUserToCompany.Load(cmmData.ExecuteReader());

                    if (rdtPortalUserToCompany.Rows.Count == 0)
                    {
                        blnRetVal = false;
                    }

                    cnnData.Close();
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
        /// User-key counterpart of SelectByWFKPortalCompany, appending the links for user vlngWFK
        /// to the caller's table.
        /// </summary>
        public bool SelectByWFKPortalUser(Int64 vlngWFK, ref tblPortalUserToCompanyDataTable rdtPortalUserToCompany)
        {
            bool blnRetVal = true;
            string strSQL = "";
            string strConnection = "";

            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRetVal = clsConnection.GetConnectionString(ref strConnection);

                using (SqlConnection cnnData = new SqlConnection(strConnection))
                {
                    SqlCommand cmmData = new SqlCommand();
                    cmmData.CommandType = CommandType.StoredProcedure;
                    strSQL = "spSelectByWFKForPortalUserToCompanyByPortalUser";
                    cmmData.CommandText = strSQL;
                    cmmData.Parameters.Add("@lngWFK", SqlDbType.BigInt).Value = vlngWFK;
                    cmmData.Connection = cnnData;

                    cnnData.Open();
                    // As in the other reads, rows already present in the table count toward the
                    // emptiness check below.
                    rdtPortalUserToCompany.Load(cmmData.ExecuteReader());

                    if (rdtPortalUserToCompany.Rows.Count == 0)
                    {
                        blnRetVal = false;
                    }

                    cnnData.Close();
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
        /// Deletes every link row for company vlngWFK. A company with no links gives 0 affected
        /// rows and false.
        /// </summary>
        public bool DeleteByWFKPortalCompany(Int64 vlngWFK)
        {
            bool blnRetVal = true;
            string strSQL = "";
            string strConnection = "";
            Int32 intAffectedRows = 0;

            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRetVal = clsConnection.GetConnectionString(ref strConnection);

                using (SqlConnection cnnData = new SqlConnection(strConnection))
                {
                    SqlCommand cmmData = new SqlCommand();
                    cmmData.CommandType = CommandType.StoredProcedure;
                    strSQL = "spDeleteByWFKForPortalUserToCompanyByPortalCompany";
                    cmmData.CommandText = strSQL;
                    cmmData.Parameters.Add("@lngWFK", SqlDbType.BigInt).Value = vlngWFK;
                    cmmData.Connection = cnnData;

                    cnnData.Open();
                    intAffectedRows = cmmData.ExecuteNonQuery();

                    // Removing 3 links for the company gives a count of 3 and true. Only a count
                    // of zero produces false.
                    if (intAffectedRows == 0)
                    {
                        blnRetVal = false;
                    }

                    cnnData.Close();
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
        /// Deletes every link row for user vlngWFK, with the same zero-count rule as the company
        /// variant.
        /// </summary>
        public bool DeleteByWFKPortalUser(Int64 vlngWFK)
        {
            bool blnRetVal = true;
            string strSQL = "";
            string strConnection = "";
            Int32 intAffectedRows = 0;

            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRetVal = clsConnection.GetConnectionString(ref strConnection);

                using (SqlConnection cnnData = new SqlConnection(strConnection))
                {
                    SqlCommand cmmData = new SqlCommand();
                    cmmData.CommandType = CommandType.StoredProcedure;
                    strSQL = "spDeleteByWFKForPortalUserToCompanyByPortalUser";
                    cmmData.CommandText = strSQL;
                    cmmData.Parameters.Add("@lngWFK", SqlDbType.BigInt).Value = vlngWFK;
                    cmmData.Connection = cnnData;

                    cnnData.Open();
                    // The affected count covers only what the procedure reports for this
                    // statement, and it is the sole input to the result.
                    intAffectedRows = cmmData.ExecuteNonQuery();

                    if (intAffectedRows == 0)
                    {
                        blnRetVal = false;
                    }

                    // Normal-path close. The surrounding using block still disposes the connection
                    // if the delete throws.
                    cnnData.Close();
                }
            }
            catch (SqlException SqlEx)
            {
                blnRetVal = false;
                throw SqlEx;
            }
            catch (Exception ex)
            {
                // Rethrows the non-SQL exception, so the caller sees failures as exceptions rather
                // than a false result.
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
