using System;
using System.Linq;
using System.Data.SqlClient;
using System.Data;
using BELNETIX;


namespace BELNETIX
{
    /// <summary>
    /// Data access for EYU records through stored procedures. Methods that take a connection and
    /// transaction run inside the caller's unit of work, and the rest open and close their own
    /// connection. A false return means nothing was found or changed. Database and other errors are
    /// thrown on to the caller, not turned into false.
    /// </summary>
    public class clsDALEYU
    {
        /// <summary>
        /// Fills the caller's table with the row whose key is vintPK, and returns false when the
        /// table ends up empty.
        /// </summary>
        public bool SelectRow(int vintPK,
                              ref dstEYU.tblEYUDataTable rdtEYU)
        {
            bool blnSuccess = true;
            string strSQL = "";
            string strConnectionString = "";

            try
            {
                clsConnection clsConnection = new clsConnection();
                // This result stays as the return value unless a later check sets it false, so a
                // false from GetConnectionString is returned even when the query finds rows.
                blnSuccess = clsConnection.GetConnectionString(ref strConnectionString);

                //the connection
                using (SqlConnection cnn = new SqlConnection(strConnectionString))
                {

                //the command object
                SqlCommand cmd = new SqlCommand();
                // With StoredProcedure the command text is only the procedure name, and parameters
                // are passed by name, not by position.
                cmd.CommandType = CommandType.StoredProcedure;

                //the stored procedure that runs against the database
                strSQL = "spSelect1EYU";

                cmd.CommandText = strSQL;

                //set up the parameters that go into the store procedure
                //from the passed value
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                cmd.Connection = cnn;

                cnn.Open();

                //load the EYU Details into the datatable
                rdtEYU.Load(cmd.ExecuteReader());

                // Load adds rows to whatever the table already held, merging by primary key where
                // the table has one, and the count covers those earlier rows too. Pass an empty
                // table so the result reflects this query alone.
                if (rdtEYU.Rows.Count == 0)
                {
                    //failure to find row
                    blnSuccess = false;
                }

                cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException errSQL)
            {
                blnSuccess = false;

                //throw to the next level
                throw errSQL;
            }
            catch (System.Exception errSystem)
            {
                blnSuccess = false;

                //throw to the next level
                throw errSystem;
            }

            return blnSuccess;
        }


        /// <summary>
        /// Fills the caller's table with every EYU row. Here false means only that no rows came
        /// back, the same return value as a missing key in SelectRow.
        /// </summary>
        public bool SelectRows(ref dstEYU.tblEYUDataTable rdtEYU)
        {
            bool blnSuccess = true;
            string strSQL = "";
            string strConnectionString = "";

            try
            {
                clsConnection clsConnection = new clsConnection();
                blnSuccess = clsConnection.GetConnectionString(ref strConnectionString);

                //the connection
                using (SqlConnection cnn = new SqlConnection(strConnectionString))
                {

                //the command object
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                //the stored procedure that runs against the database
                strSQL = "spSelectAllEYU";

                cmd.CommandText = strSQL;

                cmd.Connection = cnn;

                cnn.Open();

                //load the EYU Details into the datatable
                rdtEYU.Load(cmd.ExecuteReader());

                if (rdtEYU.Rows.Count == 0)
                {
                    //failure to find row
                    blnSuccess = false;
                }

                cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException errSQL)
            {
                blnSuccess = false;

                //throw to the next level
                throw errSQL;
            }
            catch (System.Exception errSystem)
            {
                blnSuccess = false;

                //throw to the next level
                throw errSystem;
            }

            return blnSuccess;
        }


        /// <summary>
        /// Deletes the EYU row with key vintPK. Returns false when no row was removed, for example
        /// when the key does not exist or has already been deleted.
        /// </summary>
        public bool DeleteRow(int vintPK)
        {
            bool blnSuccess = true;
            string strSQL = "";
            string strConnectionString = "";

            int intRowsAffected = 0;

            try
            {
                clsConnection clsConnection = new clsConnection();
                blnSuccess = clsConnection.GetConnectionString(ref strConnectionString);

                //the connection
                using (SqlConnection cnn = new SqlConnection(strConnectionString))
                {

                //the command object
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                //the stored procedure that runs against the database
                strSQL = "spDelete1EYU";

                cmd.CommandText = strSQL;

                //set up the parameters that go into the store procedure
                //from the passed value
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                cmd.Connection = cnn;

                cnn.Open();

                //run the delete against the database
                intRowsAffected = cmd.ExecuteNonQuery();

                // ExecuteNonQuery counts the rows the procedure touched. If the procedure runs
                // with SET NOCOUNT ON the count is -1, which this check treats as success.
                if (intRowsAffected == 0)
                {
                    //failure to delete row
                    blnSuccess = false;
                }

                cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException errSQL)
            {
                blnSuccess = false;

                //throw to the next level
                throw errSQL;
            }
            catch (System.Exception errSystem)
            {
                blnSuccess = false;

                //throw to the next level
                throw errSystem;
            }

            return blnSuccess;
        }


        /// <summary>
        /// Removes every EYU row. Running it against a table that is already empty returns false,
        /// though nothing went wrong.
        /// </summary>
        public bool DeleteRows()
        {
            bool blnSuccess = true;
            string strSQL = "";
            string strConnectionString = "";

            int intRowsAffected = 0;

            try
            {
                clsConnection clsConnection = new clsConnection();
                blnSuccess = clsConnection.GetConnectionString(ref strConnectionString);

                //the connection
                using (SqlConnection cnn = new SqlConnection(strConnectionString))
                {

                //the command object
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                //the stored procedure that runs against the database
                strSQL = "spDeleteAllEYU";

                cmd.CommandText = strSQL;

                cmd.Connection = cnn;

                cnn.Open();

                //run the delete against the database
                intRowsAffected = cmd.ExecuteNonQuery();

                if (intRowsAffected == 0)
                {
                    //failure to delete row
                    blnSuccess = false;
                }

                cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException errSQL)
            {
                blnSuccess = false;

                //throw to the next level
                throw errSQL;
            }
            catch (System.Exception errSystem)
            {
                blnSuccess = false;

                //throw to the next level
                throw errSystem;
            }

            return blnSuccess;
        }


        /// <summary>
        /// Inserts one EYU row on its own connection and hands back the new key through
        /// rintPKRowJustInserted. Returns false only when GetConnectionString did, and every other
        /// failure is thrown.
        /// </summary>
        public bool InsertRow(dstEYU.tblEYURow vdrEYU,
                              ref int rintPKRowJustInserted)
        {
            bool blnSuccess = true;
            string strSQL;
            string strConnectionString = "";

            clsDALEYUParameter clsParam = new clsDALEYUParameter();

            try
            {
                clsConnection clsConnection = new clsConnection();
                blnSuccess = clsConnection.GetConnectionString(ref strConnectionString);

                //the connection
                using (SqlConnection cnn = new SqlConnection(strConnectionString))
                {

                //the command object
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                //the stored procedure that runs against the database
                strSQL = "spInsertEYU";

                cmd.CommandText = strSQL;

                //set up the parameters that go into the store procedure
                //from the passed value
                clsParam.SetParameter(ref cmd, 
                                      vdrEYU, 
                                      clsEnum.enmSQLOperation.Insert);

                cmd.Connection = cnn;

                cnn.Open();

                // The procedure must return the new key as an int in the first column of its first
                // row. A null result, or a value of another type such as decimal, makes this
                // unboxing cast throw and leaves rintPKRowJustInserted unchanged.
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();

                cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException errSQL)
            {
                blnSuccess = false;

                //throw to the next level
                throw errSQL;
            }
            catch (System.Exception errSystem)
            {
                blnSuccess = false;

                //throw to the next level
                throw errSystem;
            }

            return blnSuccess;
        }


        /// <summary>
        /// Same insert inside the caller's transaction. rcnn must already be open and rtrn must
        /// belong to it, or SqlClient refuses to run the command. The method never opens, closes,
        /// commits or rolls back, so the caller keeps ownership of both. It returns true whenever
        /// it returns at all.
        /// </summary>
        public bool InsertRow(dstEYU.tblEYURow vdrEYU,
                              ref int rintPKRowJustInserted,
                              ref SqlConnection rcnn,
                              ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            string strSQL;
            clsDALEYUParameter clsParam = new clsDALEYUParameter();

            try
            {
                //the command object
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                //the stored procedure that runs against the database
                strSQL = "spInsertEYU";

                cmd.CommandText = strSQL;

                //set up the parameters that go into the store procedure
                //from the passed value
                clsParam.SetParameter(ref cmd,
                                      vdrEYU,
                                      clsEnum.enmSQLOperation.Insert);

                cmd.Connection = rcnn;
                // This must be set whenever rcnn has a pending transaction, or the command is
                // rejected.
                cmd.Transaction = rtrn;

                // Same key rule as the standalone insert. The row is uncommitted, so the key only
                // becomes final when the caller commits, and after a rollback it points at no row.
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();
            }
            catch (System.Data.SqlClient.SqlException errSQL)
            {
                blnSuccess = false;

                //throw to the next level
                throw errSQL;
            }
            catch (System.Exception errSystem)
            {
                blnSuccess = false;

                //throw to the next level
                throw errSystem;
            }

            return blnSuccess;
        }


        /// <summary>
        /// Updates one EYU row on its own connection. Returns false when the procedure changes no
        /// rows, such as when the key held in vdrEYU no longer exists.
        /// </summary>
        public bool UpdateRow(dstEYU.tblEYURow vdrEYU)
        {
            bool blnSuccess = true;
            string strSQL;
            string strConnectionString = "";
            int intRowsAffected = 0;

            clsDALEYUParameter clsParam = new clsDALEYUParameter();

            try
            {
                clsConnection clsConnection = new clsConnection();
                blnSuccess = clsConnection.GetConnectionString(ref strConnectionString);

                //the connection
                using (SqlConnection cnn = new SqlConnection(strConnectionString))
                {

                //the command object
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                //the stored procedure that runs against the database
                strSQL = "spUpdateEYU";

                cmd.CommandText = strSQL;

                //set up the parameters that go into the store procedure
                //from the passed value
                clsParam.SetParameter(ref cmd,
                                      vdrEYU,
                                       clsEnum.enmSQLOperation.Update);

                cmd.Connection = cnn;

                cnn.Open();

                intRowsAffected = cmd.ExecuteNonQuery();

                // Zero means no row matched. A procedure running with SET NOCOUNT ON reports -1
                // and passes as success.
                if (intRowsAffected == 0)
                {
                    //failure to udpate row
                    blnSuccess = false;
                }

                cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException errSQL)
            {
                blnSuccess = false;

                //throw to the next level
                throw errSQL;
            }
            catch (System.Exception errSystem)
            {
                blnSuccess = false;

                //throw to the next level
                throw errSystem;
            }

            return blnSuccess;
        }


        /// <summary>
        /// Same update inside the caller's transaction, with the same ownership rules as the
        /// transactional InsertRow. A false return rolls nothing back, and the caller decides
        /// whether to commit.
        /// </summary>
        public bool UpdateRow(dstEYU.tblEYURow vdrEYU,
                              ref SqlConnection rcnn,
                              ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            string strSQL;
            int intRowsAffected = 0;

            clsDALEYUParameter clsParam = new clsDALEYUParameter();

            try
            {
                //the command object
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                //the stored procedure that runs against the database
                strSQL = "spUpdateEYU";

                cmd.CommandText = strSQL;

                //set up the parameters that go into the store procedure
                //from the passed value
                clsParam.SetParameter(ref cmd,
                                      vdrEYU,
                                       clsEnum.enmSQLOperation.Update);

                cmd.Connection = rcnn;
                cmd.Transaction = rtrn;

                intRowsAffected = cmd.ExecuteNonQuery();

                if (intRowsAffected == 0)
                {
                    //failure to udpate row
                    blnSuccess = false;
                }
            }
            catch (System.Data.SqlClient.SqlException)
            {
                blnSuccess = false;

                //throw to the next level
                throw;
            }
            catch (System.Exception)
            {
                blnSuccess = false;

                //throw to the next level
                throw;
            }

            return blnSuccess;
        }


        /// <summary>
        /// Fills the table with the EYU rows whose employee key is vintFK. False may simply mean
        /// that employee has no rows.
        /// </summary>
        public bool SelectByFKEmployee(int vintFK,
                                       ref dstEYU.tblEYUDataTable rdtEYU)
        {
            bool blnSuccess = true;
            string strSQL = "";
            string strConnectionString = "";

            try
            {
                clsConnection clsConnection = new clsConnection();
                blnSuccess = clsConnection.GetConnectionString(ref strConnectionString);

                //the connection
                using (SqlConnection cnn = new SqlConnection(strConnectionString))
                {

                //the command object
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                //the stored procedure that runs against the database
                strSQL = "spSelectByFKForEYUByEmployee";

                cmd.CommandText = strSQL;

                //set up the parameters that go into the store procedure
                //from the passed value
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                cmd.Connection = cnn;

                cnn.Open();

                //load the EYU Details into the datatable
                rdtEYU.Load(cmd.ExecuteReader());

                if (rdtEYU.Rows.Count == 0)
                {
                    //failure to find row
                    blnSuccess = false;
                }

                cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException errSQL)
            {
                blnSuccess = false;

                //throw to the next level
                throw errSQL;
            }
            catch (System.Exception errSystem)
            {
                blnSuccess = false;

                //throw to the next level
                throw errSystem;
            }

            return blnSuccess;
        }


        /// <summary>
        /// Same as SelectByFKEmployee but matched on the LUTaxYear key, with the same meaning for
        /// false.
        /// </summary>
        public bool SelectByFKLUTaxYear(int vintFK,
                                        ref dstEYU.tblEYUDataTable rdtEYU)
        {
            bool blnSuccess = true;
            string strSQL = "";
            string strConnectionString = "";

            try
            {
                clsConnection clsConnection = new clsConnection();
                blnSuccess = clsConnection.GetConnectionString(ref strConnectionString);

                //the connection
                using (SqlConnection cnn = new SqlConnection(strConnectionString))
                {

                //the command object
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                //the stored procedure that runs against the database
                strSQL = "spSelectByFKForEYUByLUTaxYear";

                cmd.CommandText = strSQL;

                //set up the parameters that go into the store procedure
                //from the passed value
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                cmd.Connection = cnn;

                cnn.Open();

                //load the EYU Details into the datatable
                rdtEYU.Load(cmd.ExecuteReader());

                if (rdtEYU.Rows.Count == 0)
                {
                    //failure to find row
                    blnSuccess = false;
                }

                cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException errSQL)
            {
                blnSuccess = false;

                //throw to the next level
                throw errSQL;
            }
            catch (System.Exception errSystem)
            {
                blnSuccess = false;

                //throw to the next level
                throw errSystem;
            }

            return blnSuccess;
        }


        /// <summary>
        /// Same as SelectByFKEmployee but matched on the RTILog key, with the same meaning for
        /// false.
        /// </summary>
        public bool SelectByFKRTILog(int vintFK,
                                     ref dstEYU.tblEYUDataTable rdtEYU)
        {
            bool blnSuccess = true;
            string strSQL = "";
            string strConnectionString = "";

            try
            {
                clsConnection clsConnection = new clsConnection();
                blnSuccess = clsConnection.GetConnectionString(ref strConnectionString);

                //the connection
                using (SqlConnection cnn = new SqlConnection(strConnectionString))
                {

                //the command object
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                //the stored procedure that runs against the database
                strSQL = "spSelectByFKForEYUByRTILog";

                cmd.CommandText = strSQL;

                //set up the parameters that go into the store procedure
                //from the passed value
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                cmd.Connection = cnn;

                cnn.Open();

                //load the EYU Details into the datatable
                rdtEYU.Load(cmd.ExecuteReader());

                if (rdtEYU.Rows.Count == 0)
                {
                    //failure to find row
                    blnSuccess = false;
                }

                cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException errSQL)
            {
                blnSuccess = false;

                //throw to the next level
                throw errSQL;
            }
            catch (System.Exception errSystem)
            {
                blnSuccess = false;

                //throw to the next level
                throw errSystem;
            }

            return blnSuccess;
        }


        /// <summary>
        /// Deletes every EYU row for one employee key. False means only that no rows matched
        /// vintFK, not that a delete failed.
        /// </summary>
        public bool DeleteByFKEmployee(int vintFK)
        {
            bool blnSuccess = true;
            string strSQL = "";
            string strConnectionString = "";

            int intRowsAffected = 0;

            try
            {
                clsConnection clsConnection = new clsConnection();
                blnSuccess = clsConnection.GetConnectionString(ref strConnectionString);

                //the connection
                using (SqlConnection cnn = new SqlConnection(strConnectionString))
                {

                //the command object
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                //the stored procedure that runs against the database
                strSQL = "spDeleteByFKForEYUByEmployee";

                cmd.CommandText = strSQL;

                //set up the parameters that go into the store procedure
                //from the passed value
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                cmd.Connection = cnn;

                cnn.Open();

                //run the delete against the database
                intRowsAffected = cmd.ExecuteNonQuery();

                if (intRowsAffected == 0)
                {
                    //failure to delete row
                    blnSuccess = false;
                }

                cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException errSQL)
            {
                blnSuccess = false;

                //throw to the next level
                throw errSQL;
            }
            catch (System.Exception errSystem)
            {
                blnSuccess = false;

                //throw to the next level
                throw errSystem;
            }

            return blnSuccess;
        }


        /// <summary>
        /// Same as DeleteByFKEmployee but matched on the LUTaxYear key, so zero matching rows also
        /// gives false.
        /// </summary>
        public bool DeleteByFKLUTaxYear(int vintFK)
        {
            bool blnSuccess = true;
            string strSQL = "";
            string strConnectionString = "";

            int intRowsAffected = 0;

            try
            {
                clsConnection clsConnection = new clsConnection();
                blnSuccess = clsConnection.GetConnectionString(ref strConnectionString);

                //the connection
                using (SqlConnection cnn = new SqlConnection(strConnectionString))
                {

                //the command object
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                //the stored procedure that runs against the database
                strSQL = "spDeleteByFKForEYUByLUTaxYear";

                cmd.CommandText = strSQL;

                //set up the parameters that go into the store procedure
                //from the passed value
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                cmd.Connection = cnn;

                cnn.Open();

                //run the delete against the database
                intRowsAffected = cmd.ExecuteNonQuery();

                if (intRowsAffected == 0)
                {
                    //failure to delete row
                    blnSuccess = false;
                }

                cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException errSQL)
            {
                blnSuccess = false;

                //throw to the next level
                throw errSQL;
            }
            catch (System.Exception errSystem)
            {
                blnSuccess = false;

                //throw to the next level
                throw errSystem;
            }

            return blnSuccess;
        }


        /// <summary>
        /// Same as DeleteByFKEmployee but matched on the RTILog key, so zero matching rows also
        /// gives false.
        /// </summary>
        public bool DeleteByFKRTILog(int vintFK)
        {
            bool blnSuccess = true;
            string strSQL = "";
            string strConnectionString = "";

            int intRowsAffected = 0;

            try
            {
                clsConnection clsConnection = new clsConnection();
                blnSuccess = clsConnection.GetConnectionString(ref strConnectionString);

                //the connection
                using (SqlConnection cnn = new SqlConnection(strConnectionString))
                {

                //the command object
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                //the stored procedure that runs against the database
                strSQL = "spDeleteByFKForEYUByRTILog";

                cmd.CommandText = strSQL;

                //set up the parameters that go into the store procedure
                //from the passed value
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                cmd.Connection = cnn;

                cnn.Open();

                //run the delete against the database
                intRowsAffected = cmd.ExecuteNonQuery();

                if (intRowsAffected == 0)
                {
                    //failure to delete row
                    blnSuccess = false;
                }

                cnn.Close();
                }
            }
            catch (System.Data.SqlClient.SqlException errSQL)
            {
                blnSuccess = false;

                //throw to the next level
                throw errSQL;
            }
            catch (System.Exception errSystem)
            {
                blnSuccess = false;

                //throw to the next level
                throw errSystem;
            }

            return blnSuccess;
        }
    }
}
