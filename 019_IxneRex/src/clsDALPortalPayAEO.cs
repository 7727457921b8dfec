/*
 * Reads and writes PortalPayAEO data through stored procedures. Each method runs one procedure,
 * reports the outcome as a bool and rethrows any exception. Most methods get a connection string
 * from clsConnection, open a new SqlConnection inside a using block, execute and close, so no
 * connection state carries over between calls. The two overloads that take a connection and a
 * transaction instead run on the caller's open connection, so several writes can be committed or
 * rolled back together. Selects fill a typed table passed by ref, inserts return the new key
 * through ExecuteScalar, and updates and deletes treat a reported count of zero rows as failure.
 * Row values reach the insert and update procedures through
 * clsDALPortalPayAEOParameter.SetParameter.
 */
using System;
using System.Data;
using System.Data.OleDb;
using System.Data.SqlClient;

using IxneRex.Datasets.Standard;

namespace IxneRex
{
    /// <summary>
    /// The class has no fields, so an instance can be shared or created for each call; every method
    /// is independent of the others.
    /// </summary>
    public class clsDALPortalPayAEO
    {
        /// <summary>
        /// Loads the row whose key is vlngWPK into rdtPortalPayAEO through spSelect1PortalPayAEO.
        /// It returns false when the table is empty after loading. The check counts the whole
        /// table, not only the rows just read, so a table that already held rows on entry gives
        /// true even if the procedure returns nothing.
        /// </summary>
        public bool SelectRow(long vlngWPK, ref IxneRex.Datasets.Standard.dstPortalPayAEO.tblPortalPayAEODataTable rdtPortalPayAEO)
        {
            bool blnSuccess = true;
            string strStoredProcedureName = "";
            string strConnection = "";

            try
            {
                clsConnection objConnection = new clsConnection();
                // GetConnectionString fills strConnection through the ref argument, and the
                // SqlConnection below is built from whatever value it leaves there.
                blnSuccess = objConnection.GetConnectionString(ref strConnection);

                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                // CommandType.StoredProcedure makes CommandText a procedure name and binds
                // parameters by name, so the order in which they are added does not matter.
                cmd.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spSelect1PortalPayAEO";
                cmd.CommandText = strStoredProcedureName;
                // The key is sent as BigInt, matching the long argument.
                cmd.Parameters.Add("@lngWPK", SqlDbType.BigInt).Value = vlngWPK;

                cmd.Connection = cnn;
                // The using block disposes the connection even when Open, ExecuteReader or Load
                // throws, so a failed call does not leave it open. The explicit Close runs only on
                // the success path.
                using (cnn)
                {
                    cnn.Open();
                    // DataTable.Load appends the rows it reads. If the table has a primary key,
                    // incoming rows that share a key with existing rows are merged into them
                    // instead.
                    rdtPortalPayAEO.Load(cmd.ExecuteReader());

                    // Example: no row matches the key and the table was empty on entry, so
                    // Rows.Count is 0 and the method returns false without throwing.
                    if (rdtPortalPayAEO.Rows.Count == 0)
                    {
                        blnSuccess = false;
                    }

                    cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException sqlErr) // Error from calling stored procedure
            {
                blnSuccess = false;
                throw sqlErr;
            }
            catch (System.Exception Err) // Error from inside this class, like setting the connection
            {
                DataRow[] errRows = rdtPortalPayAEO.GetErrors();
                blnSuccess = false;
                throw Err;
            }
            return blnSuccess;
        }


        /// <summary>
        /// Works like SelectRow but sends no parameter and loads every row that
        /// spSelectAllPortalPayAEO returns. It returns false only when the table is still empty
        /// afterwards.
        /// </summary>
        public bool SelectRows( ref IxneRex.Datasets.Standard.dstPortalPayAEO.tblPortalPayAEODataTable rdtPortalPayAEO)
        {

            bool blnSuccess = true;
            string strStoredProcedureName = "";
            string strConnection = "";

            try
            {

                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnection);

                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spSelectAllPortalPayAEO";
                cmd.CommandText = strStoredProcedureName;

                cmd.Connection = cnn;
                using (cnn)
                {
                    cnn.Open();
                    // Rows are added to whatever the caller's table already holds. To get exactly
                    // the current set of rows, pass in an empty table.
                    rdtPortalPayAEO.Load(cmd.ExecuteReader());

                    if (rdtPortalPayAEO.Rows.Count == 0)
                    {
                        blnSuccess = false;
                    }

                    cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException sqlErr) // Error from calling stored procedure
            {
                blnSuccess = false;
                throw sqlErr;
            }
            catch (System.Exception Err) // Error from inside this class, like setting the connection
            {
                DataRow[] errRows = rdtPortalPayAEO.GetErrors();
                blnSuccess = false;
                throw Err;
            }
            return blnSuccess;
        }


        /// <summary>
        /// Deletes the row with key vlngWPK through spDelete1PortalPayAEO on its own connection and
        /// reports whether the server counted any affected rows.
        /// </summary>
        public bool DeleteRow(long vlngWPK)
        {

            bool blnSuccess = true;
            string strStoredProcedureName = "";
            string strConnection = "";
            Int32 intRowsAffected = 0;

            try
            {

                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnection);

                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spDelete1PortalPayAEO";
                cmd.CommandText = strStoredProcedureName;
                cmd.Parameters.Add("@lngWPK", SqlDbType.BigInt).Value = vlngWPK;

                cmd.Connection = cnn;
                using (cnn)
                {
                    cnn.Open();
                    // ExecuteNonQuery returns the count the server reports. Only exactly 0 gives
                    // false, so a key with no matching row comes back as false, not as an
                    // exception. Any other value leaves true, including the -1 that ADO.NET
                    // returns when no count is reported.
                    intRowsAffected = cmd.ExecuteNonQuery();

                    if (intRowsAffected == 0)
                    {
                        blnSuccess = false;
                    }

                    cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException sqlErr) // Error from calling stored procedure
            {
                blnSuccess = false;
                throw sqlErr;
            }
            catch (System.Exception Err) // Error from inside this class, like setting the connection
            {
                blnSuccess = false;
                throw Err;
            }
            return blnSuccess;
        }


        /// <summary>
        /// Runs spDeleteAllPortalPayAEO with no parameters on its own connection. A reported count
        /// of 0 returns false, and any nonzero count returns true.
        /// </summary>
        public bool DeleteRows()
        {

            bool blnSuccess = true;
            string strStoredProcedureName = "";
            string strConnection = "";
            Int32 intRowsAffected = 0;

            try
            {

                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnection);

                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spDeleteAllPortalPayAEO";
                cmd.CommandText = strStoredProcedureName;

                cmd.Connection = cnn;
                using (cnn)
                {
                    cnn.Open();
                    intRowsAffected = cmd.ExecuteNonQuery();

                    if (intRowsAffected == 0)
                    {
                        blnSuccess = false;
                    }

                    cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException sqlErr) // Error from calling stored procedure
            {
                blnSuccess = false;
                throw sqlErr;
            }
            catch (System.Exception Err) // Error from inside this class, like setting the connection
            {
                blnSuccess = false;
                throw Err;
            }
            return blnSuccess;
        }


        /// <summary>
        /// Inserts one row on a new connection and passes the key returned by spInsertPortalPayAEO
        /// back through rlngWPKRowJustInserted. There is no affected-rows check here, so true
        /// simply means no exception was thrown.
        /// </summary>
        public bool InsertRow(IxneRex.Datasets.Standard.dstPortalPayAEO.tblPortalPayAEORow vdrPortalPayAEO, ref long rlngWPKRowJustInserted)
        {

            bool blnSuccess = true;
            string strStoredProcedureName = "";
            string strConnection = "";
            clsDALPortalPayAEOParameter objDALPortalPayAEOParameter = new clsDALPortalPayAEOParameter();

            try
            {

                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnection);

                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spInsertPortalPayAEO";

                cmd.CommandText = strStoredProcedureName;
                // SetParameter has to run before execution so the command carries the row's
                // values. The Insert value is what separates this call from the update path in the
                // parameter helper.
                objDALPortalPayAEOParameter.SetParameter(ref cmd, vdrPortalPayAEO, clsEnum.enmSQLOperation.Insert);
                cmd.Connection = cnn;
                using (cnn)
                {
                    cnn.Open();
                    // ExecuteScalar returns the first column of the first row. Unboxing it to long
                    // needs a bigint value: a null result, or an int or decimal value, throws
                    // instead, and rlngWPKRowJustInserted is then left unchanged.
                    rlngWPKRowJustInserted = (long)cmd.ExecuteScalar();
                    cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException sqlErr)
            {
                blnSuccess = false;
                throw sqlErr;
            }
            catch (System.Exception Err)
            {
                blnSuccess = false;
                throw Err;
            }
            return blnSuccess;
        }


        /// <summary>
        /// Does the same insert on the caller's connection and transaction. rcnn must already be
        /// open and rtrn must belong to it. This method does not open, close, commit or roll back
        /// anything, so the inserted row becomes permanent only when the caller commits.
        /// </summary>
        public bool InsertRow(IxneRex.Datasets.Standard.dstPortalPayAEO.tblPortalPayAEORow vdrPortalPayAEO, ref long rlngWPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {

            bool blnSuccess = true;
            string strStoredProcedureName = "";
            clsDALPortalPayAEOParameter objDALPortalPayAEOParameter = new clsDALPortalPayAEOParameter();

            try
            {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spInsertPortalPayAEO";

                cmd.CommandText = strStoredProcedureName;
                objDALPortalPayAEOParameter.SetParameter(ref cmd, vdrPortalPayAEO, clsEnum.enmSQLOperation.Insert);
                cmd.Connection = rcnn;
                // SqlClient refuses to run a command on a connection with a pending local
                // transaction unless the command's Transaction is set, so this assignment is
                // required.
                cmd.Transaction = rtrn;
                // No using block or Close is used here, because the connection belongs to the
                // caller and must stay open for later commands in the same transaction.
                rlngWPKRowJustInserted = (long)cmd.ExecuteScalar();
            }
            catch (System.Data.SqlClient.SqlException sqlErr)
            {
                blnSuccess = false;
                throw sqlErr;
            }
            catch (System.Exception Err)
            {
                blnSuccess = false;
                throw Err;
            }
            return blnSuccess;
        }


        /// <summary>
        /// Updates one row through spUpdatePortalPayAEO on its own connection, passing the Update
        /// value to the parameter helper. It returns false when the server reports 0 affected rows,
        /// for example when no row matches the key sent.
        /// </summary>
        public bool UpdateRow(IxneRex.Datasets.Standard.dstPortalPayAEO.tblPortalPayAEORow vdrPortalPayAEO)
        {

            bool blnSuccess = true;
            string strStoredProcedureName = "";
            string strConnection = "";
            Int32 intRowsAffected = 0;
            clsDALPortalPayAEOParameter objDALPortalPayAEOParameter = new clsDALPortalPayAEOParameter();

            try
            {

                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnection);

                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spUpdatePortalPayAEO";

                cmd.CommandText = strStoredProcedureName;
                objDALPortalPayAEOParameter.SetParameter(ref cmd, vdrPortalPayAEO, clsEnum.enmSQLOperation.Update);
                cmd.Connection = cnn;
                using (cnn)
                {
                    cnn.Open();
                    intRowsAffected = cmd.ExecuteNonQuery();

                    if (intRowsAffected == 0)
                    {
                        blnSuccess = false;
                    }

                    cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException sqlErr) // Error from calling stored procedure
            {
                blnSuccess = false;
                throw sqlErr;
            }
            catch (System.Exception Err) // Error from inside this class, like setting the connection
            {
                blnSuccess = false;
                throw Err;
            }
            return blnSuccess;
        }


        /// <summary>
        /// The transactional form of UpdateRow. It runs on the caller's open connection and
        /// transaction and leaves commit, rollback and closing to the caller. A false return, from
        /// a reported count of 0, is something the caller can use to decide whether to roll back
        /// the whole transaction.
        /// </summary>
        public bool UpdateRow(IxneRex.Datasets.Standard.dstPortalPayAEO.tblPortalPayAEORow vdrPortalPayAEO, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {

            bool blnSuccess = true;
            string strStoredProcedureName = "";
            Int32 intRowsAffected = 0;
            clsDALPortalPayAEOParameter objDALPortalPayAEOParameter = new clsDALPortalPayAEOParameter();

            try
            {

                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spUpdatePortalPayAEO";
                cmd.CommandText = strStoredProcedureName;
                objDALPortalPayAEOParameter.SetParameter(ref cmd, vdrPortalPayAEO, clsEnum.enmSQLOperation.Update);
                cmd.Connection = rcnn;
                cmd.Transaction = rtrn;
                intRowsAffected = cmd.ExecuteNonQuery();

                if (intRowsAffected == 0)
                {
                    blnSuccess = false;
                }
            }
            catch (System.Data.SqlClient.SqlException)
            {
                blnSuccess = false;
                throw;
            }
            catch (System.Exception)
            {
                blnSuccess = false;
                throw;
            }
            return blnSuccess;
        }


        public bool SelectByWFKPortalPay(long vlngWFK, ref IxneRex.Datasets.Standard.dstPortalPayAEO.tblPortalPayAEODataTable rdtPortalPayAEO)
        {
            bool blnSuccess = true;
            string strStoredProcedureName = "";
            string strConnection = "";

            try
            {
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnection);

                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spSelectByWFKForPortalPayAEOByPortalPay";
                cmd.CommandText = strStoredProcedureName;
                cmd.Parameters.Add("@lngWFK", SqlDbType.BigInt).Value = vlngWFK;

                cmd.Connection = cnn;
                using (cnn)
                {
                    cnn.Open();
                    rdtPortalPayAEO.Load(cmd.ExecuteReader());

                    if (rdtPortalPayAEO.Rows.Count == 0)
                    {
                        blnSuccess = false;
                    }

                    cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException sqlErr) // Error from calling stored procedure
            {
                blnSuccess = false;
                throw sqlErr;
            }
            catch (System.Exception Err) // Error from inside this class, like setting the connection
            {
                DataRow[] errRows = rdtPortalPayAEO.GetErrors();
                blnSuccess = false;
                throw Err;
            }
            return blnSuccess;
        }


        public bool SelectByFKPay(int vintFK, ref IxneRex.Datasets.Standard.dstPortalPayAEO.tblPortalPayAEODataTable rdtPortalPayAEO)
        {
            bool blnSuccess = true;
            string strStoredProcedureName = "";
            string strConnection = "";

            try
            {
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnection);

                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spSelectByFKForPortalPayAEOByPay";
                cmd.CommandText = strStoredProcedureName;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                cmd.Connection = cnn;
                using (cnn)
                {
                    cnn.Open();
                    rdtPortalPayAEO.Load(cmd.ExecuteReader());

                    if (rdtPortalPayAEO.Rows.Count == 0)
                    {
                        blnSuccess = false;
                    }

                    cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException sqlErr) // Error from calling stored procedure
            {
                blnSuccess = false;
                throw sqlErr;
            }
            catch (System.Exception Err) // Error from inside this class, like setting the connection
            {
                DataRow[] errRows = rdtPortalPayAEO.GetErrors();
                blnSuccess = false;
                throw Err;
            }
            return blnSuccess;
        }


        public bool SelectByWFKPortalRegistration(long vlngWFK, ref IxneRex.Datasets.Standard.dstPortalPayAEO.tblPortalPayAEODataTable rdtPortalPayAEO)
        {
            bool blnSuccess = true;
            string strStoredProcedureName = "";
            string strConnection = "";

            try
            {
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnection);

                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spSelectByWFKForPortalPayAEOByPortalRegistration";
                cmd.CommandText = strStoredProcedureName;
                cmd.Parameters.Add("@lngWFK", SqlDbType.BigInt).Value = vlngWFK;

                cmd.Connection = cnn;
                using (cnn)
                {
                    cnn.Open();
                    rdtPortalPayAEO.Load(cmd.ExecuteReader());

                    if (rdtPortalPayAEO.Rows.Count == 0)
                    {
                        blnSuccess = false;
                    }

                    cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException sqlErr) // Error from calling stored procedure
            {
                blnSuccess = false;
                throw sqlErr;
            }
            catch (System.Exception Err) // Error from inside this class, like setting the connection
            {
                DataRow[] errRows = rdtPortalPayAEO.GetErrors();
                blnSuccess = false;
                throw Err;
            }
            return blnSuccess;
        }


        /// <summary>
        /// Deletes through spDeleteByWFKForPortalPayAEOByPortalPay for vlngWFK. Any nonzero count
        /// means success; for example, 3 rows removed returns true, and no rows returns false.
        /// </summary>
        public bool DeleteByWFKPortalPay(long vlngWFK)
        {

            bool blnSuccess = true;
            string strStoredProcedureName = "";
            string strConnection = "";
            Int32 intRowsAffected = 0;

            try
            {

                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnection);

                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spDeleteByWFKForPortalPayAEOByPortalPay";
                cmd.CommandText = strStoredProcedureName;
                cmd.Parameters.Add("@lngWFK", SqlDbType.BigInt).Value = vlngWFK;

                cmd.Connection = cnn;
                using (cnn)
                {
                    cnn.Open();
                    intRowsAffected = cmd.ExecuteNonQuery();

                    if (intRowsAffected == 0)
                    {
                        blnSuccess = false;
                    }

                    cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException sqlErr) // Error from calling stored procedure
            {
                blnSuccess = false;
                throw sqlErr;
            }
            catch (System.Exception Err) // Error from inside this class, like setting the connection
            {
                blnSuccess = false;
                throw Err;
            }
            return blnSuccess;
        }


        public bool DeleteByFKPay(int vintFK)
        {

            bool blnSuccess = true;
            string strStoredProcedureName = "";
            string strConnection = "";
            Int32 intRowsAffected = 0;

            try
            {

                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnection);

                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spDeleteByFKForPortalPayAEOByPay";
                cmd.CommandText = strStoredProcedureName;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                cmd.Connection = cnn;
                using (cnn)
                {
                    cnn.Open();
                    intRowsAffected = cmd.ExecuteNonQuery();

                    if (intRowsAffected == 0)
                    {
                        blnSuccess = false;
                    }

                    cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException sqlErr) // Error from calling stored procedure
            {
                blnSuccess = false;
                throw sqlErr;
            }
            catch (System.Exception Err) // Error from inside this class, like setting the connection
            {
                blnSuccess = false;
                throw Err;
            }
            return blnSuccess;
        }


        /// <summary>
        /// Deletes through spDeleteByWFKForPortalPayAEOByPortalRegistration for vlngWFK as BigInt.
        /// As with the other deletes, only a reported count of 0 returns false.
        /// </summary>
        public bool DeleteByWFKPortalRegistration(long vlngWFK)
        {

            bool blnSuccess = true;
            string strStoredProcedureName = "";
            string strConnection = "";
            Int32 intRowsAffected = 0;

            try
            {

                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnection);

                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spDeleteByWFKForPortalPayAEOByPortalRegistration";
                cmd.CommandText = strStoredProcedureName;
                cmd.Parameters.Add("@lngWFK", SqlDbType.BigInt).Value = vlngWFK;

                cmd.Connection = cnn;
                using (cnn)
                {
                    cnn.Open();
                    intRowsAffected = cmd.ExecuteNonQuery();

                    if (intRowsAffected == 0)
                    {
                        blnSuccess = false;
                    }

                    cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException sqlErr) // Error from calling stored procedure
            {
                blnSuccess = false;
                throw sqlErr;
            }
            catch (System.Exception Err) // Error from inside this class, like setting the connection
            {
                blnSuccess = false;
                throw Err;
            }
            return blnSuccess;
        }


    }
}
