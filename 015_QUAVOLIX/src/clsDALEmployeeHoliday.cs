using System;
using System.Linq;
using System.Data.SqlClient;
using System.Data;
using BELNETIX;

namespace BELNETIX
{
    /// <summary>
    /// Data access for employee holiday records through stored procedures. Methods that take a
    /// connection and transaction run inside the caller's unit of work, and the rest open and close
    /// their own connection. False means nothing was found or changed, and errors are thrown on to
    /// the caller.
    /// </summary>
    public class clsDALEmployeeHoliday
    {
        /// <summary>
        /// Fills the caller's table with the holiday row whose key is vintPK, and returns false
        /// when the table ends up empty.
        /// </summary>
        public bool SelectRow(int vintPK,
                              ref dstEmployeeHoliday.tblEmployeeHolidayDataTable rdtEmployeeHoliday)
        {
            bool blnSuccess = true;
            string strSQL = "";
            string strConnectionString = "";

            try
            {
                clsConnection clsConnection = new clsConnection();
                // A false from GetConnectionString stays as the return value even when the query
                // finds rows.
                blnSuccess = clsConnection.GetConnectionString(ref strConnectionString);

                //the connection
                SqlConnection cnn = new SqlConnection(strConnectionString);

                //the command object
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                //the stored procedure that runs against the database
                strSQL = "spSelect1EmployeeHoliday";

                cmd.CommandText = strSQL;

                //set up the parameters that go into the store procedure
                //from the passed value
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                cmd.Connection = cnn;

                cnn.Open();
                try
                {
                    //load the Employee Holiday Details into the datatable
                    rdtEmployeeHoliday.Load(cmd.ExecuteReader());

                    // The count includes rows the table held before Load, which merges by primary key
                    // where one exists. Pass an empty table so the result reflects this query alone.
                    if (rdtEmployeeHoliday.Rows.Count == 0)
                    {
                        //failure to find row
                        blnSuccess = false;
                    }
                }
                finally
                {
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
        /// Fills the caller's table with every holiday row. Here false means only that none came
        /// back.
        /// </summary>
        public bool SelectRows(ref dstEmployeeHoliday.tblEmployeeHolidayDataTable rdtEmployeeHoliday)
        {
            bool blnSuccess = true;
            string strSQL = "";
            string strConnectionString = "";

            try
            {
                clsConnection clsConnection = new clsConnection();
                blnSuccess = clsConnection.GetConnectionString(ref strConnectionString);

                //the connection
                SqlConnection cnn = new SqlConnection(strConnectionString);

                //the command object
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                //the stored procedure that runs against the database
                strSQL = "spSelectAllEmployeeHoliday";

                cmd.CommandText = strSQL;

                cmd.Connection = cnn;

                cnn.Open();
                try
                {
                    //load the Employee Holiday Details into the datatable
                    rdtEmployeeHoliday.Load(cmd.ExecuteReader());

                    if (rdtEmployeeHoliday.Rows.Count == 0)
                    {
                        //failure to find row
                        blnSuccess = false;
                    }
                }
                finally
                {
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
        /// Deletes the holiday row with key vintPK, and returns false when no row was removed.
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
                SqlConnection cnn = new SqlConnection(strConnectionString);

                //the command object
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                //the stored procedure that runs against the database
                strSQL = "spDelete1EmployeeHoliday";

                cmd.CommandText = strSQL;

                //set up the parameters that go into the store procedure
                //from the passed value
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                cmd.Connection = cnn;

                cnn.Open();
                try
                {
                    //run the delete against the database
                    intRowsAffected = cmd.ExecuteNonQuery();

                    // A procedure running with SET NOCOUNT ON reports -1, which this check treats as
                    // success.
                    if (intRowsAffected == 0)
                    {
                        //failure to delete row
                        blnSuccess = false;
                    }
                }
                finally
                {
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
        /// Removes every holiday row. On a table that is already empty this returns false, though
        /// nothing went wrong.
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
                SqlConnection cnn = new SqlConnection(strConnectionString);

                //the command object
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                //the stored procedure that runs against the database
                strSQL = "spDeleteAllEmployeeHoliday";

                cmd.CommandText = strSQL;

                cmd.Connection = cnn;

                cnn.Open();
                try
                {
                    //run the delete against the database
                    intRowsAffected = cmd.ExecuteNonQuery();

                    if (intRowsAffected == 0)
                    {
                        //failure to delete row
                        blnSuccess = false;
                    }
                }
                finally
                {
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
        /// Inserts one holiday row on its own connection and returns the new key through
        /// rintPKRowJustInserted. False comes only from GetConnectionString, and other failures are
        /// thrown.
        /// </summary>
        public bool InsertRow(dstEmployeeHoliday.tblEmployeeHolidayRow vdrEmployeeHoliday,
                              ref int rintPKRowJustInserted)
        {
            bool blnSuccess = true;
            string strSQL;
            string strConnectionString = "";

            clsDALEmployeeHolidayParameter clsParam = new clsDALEmployeeHolidayParameter();

            try
            {
                clsConnection clsConnection = new clsConnection();
                blnSuccess = clsConnection.GetConnectionString(ref strConnectionString);

                //the connection
                SqlConnection cnn = new SqlConnection(strConnectionString);

                //the command object
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                //the stored procedure that runs against the database
                strSQL = "spInsertEmployeeHoliday";

                cmd.CommandText = strSQL;

                //set up the parameters that go into the store procedure
                //from the passed value
                clsParam.SetParameter(ref cmd,
                                      vdrEmployeeHoliday,
                                      clsEnum.enmSQLOperation.Insert);

                cmd.Connection = cnn;

                cnn.Open();
                try
                {
                    // The procedure must return the new key as an int in the first column of its first
                    // row. A null, or a value of another type such as decimal, makes the cast throw
                    // and leaves the key unchanged.
                    rintPKRowJustInserted = (int)cmd.ExecuteScalar();
                }
                finally
                {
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
        /// Same insert inside the caller's transaction. rcnn must be open and rtrn must belong to
        /// it. The caller owns both and does any commit or rollback, and the key is final only
        /// after commit.
        /// </summary>
        public bool InsertRow(dstEmployeeHoliday.tblEmployeeHolidayRow vdrEmployeeHoliday,
                              ref int rintPKRowJustInserted,
                              ref SqlConnection rcnn,
                              ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            string strSQL;
            clsDALEmployeeHolidayParameter clsParam = new clsDALEmployeeHolidayParameter();

            try
            {
                //the command object
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                //the stored procedure that runs against the database
                strSQL = "spInsertEmployeeHoliday";

                cmd.CommandText = strSQL;

                //set up the parameters that go into the store procedure
                //from the passed value
                clsParam.SetParameter(ref cmd,
                                      vdrEmployeeHoliday,
                                      clsEnum.enmSQLOperation.Insert);

                cmd.Connection = rcnn;
                // This must be set whenever rcnn has a pending transaction, or the command is
                // rejected.
                cmd.Transaction = rtrn;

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
        /// Updates one holiday row on its own connection. Returns false when no row matched the key
        /// held in vdrEmployeeHoliday.
        /// </summary>
        public bool UpdateRow(dstEmployeeHoliday.tblEmployeeHolidayRow vdrEmployeeHoliday)
        {
            bool blnSuccess = true;
            string strSQL;
            string strConnectionString = "";
            int intRowsAffected = 0;

            clsDALEmployeeHolidayParameter clsParam = new clsDALEmployeeHolidayParameter();

            try
            {
                clsConnection clsConnection = new clsConnection();
                blnSuccess = clsConnection.GetConnectionString(ref strConnectionString);

                //the connection
                SqlConnection cnn = new SqlConnection(strConnectionString);

                //the command object
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                //the stored procedure that runs against the database
                strSQL = "spUpdateEmployeeHoliday";

                cmd.CommandText = strSQL;

                //set up the parameters that go into the store procedure
                //from the passed value
                clsParam.SetParameter(ref cmd,
                                      vdrEmployeeHoliday,
                                       clsEnum.enmSQLOperation.Update);

                cmd.Connection = cnn;

                cnn.Open();
                try
                {
                    intRowsAffected = cmd.ExecuteNonQuery();

                    // Zero means no row matched, while -1 from a procedure with SET NOCOUNT ON passes
                    // as success.
                    if (intRowsAffected == 0)
                    {
                        //failure to udpate row
                        blnSuccess = false;
                    }
                }
                finally
                {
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
        /// Same update inside the caller's transaction. A false return rolls nothing back, and the
        /// caller decides whether to commit.
        /// </summary>
        public bool UpdateRow(dstEmployeeHoliday.tblEmployeeHolidayRow vdrEmployeeHoliday,
                              ref SqlConnection rcnn,
                              ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            string strSQL;
            int intRowsAffected = 0;

            clsDALEmployeeHolidayParameter clsParam = new clsDALEmployeeHolidayParameter();

            try
            {
                //the command object
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                //the stored procedure that runs against the database
                strSQL = "spUpdateEmployeeHoliday";

                cmd.CommandText = strSQL;

                //set up the parameters that go into the store procedure
                //from the passed value
                clsParam.SetParameter(ref cmd,
                                      vdrEmployeeHoliday,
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
        /// Fills the table with holiday rows for employee key vintPK's counterpart vintFK. False
        /// may simply mean the employee has no holidays recorded.
        /// </summary>
        public bool SelectByFKEmployee(int vintFK,
                                       ref dstEmployeeHoliday.tblEmployeeHolidayDataTable rdtEmployeeHoliday)
        {
            bool blnSuccess = true;
            string strSQL = "";
            string strConnectionString = "";

            try
            {
                clsConnection clsConnection = new clsConnection();
                blnSuccess = clsConnection.GetConnectionString(ref strConnectionString);

                //the connection
                SqlConnection cnn = new SqlConnection(strConnectionString);

                //the command object
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                //the stored procedure that runs against the database
                strSQL = "spSelectByFKForEmployeeHolidayByEmployee";

                cmd.CommandText = strSQL;

                //set up the parameters that go into the store procedure
                //from the passed value
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                cmd.Connection = cnn;

                cnn.Open();
                try
                {
                    //load the Employee Holiday Details into the datatable
                    rdtEmployeeHoliday.Load(cmd.ExecuteReader());

                    if (rdtEmployeeHoliday.Rows.Count == 0)
                    {
                        //failure to find row
                        blnSuccess = false;
                    }
                }
                finally
                {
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
        /// Deletes every holiday row for one employee key. False means only that no rows matched
        /// vintFK.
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
                SqlConnection cnn = new SqlConnection(strConnectionString);

                //the command object
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                //the stored procedure that runs against the database
                strSQL = "spDeleteByFKForEmployeeHolidayByEmployee";

                cmd.CommandText = strSQL;

                //set up the parameters that go into the store procedure
                //from the passed value
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                cmd.Connection = cnn;

                cnn.Open();
                try
                {
                    //run the delete against the database
                    intRowsAffected = cmd.ExecuteNonQuery();

                    if (intRowsAffected == 0)
                    {
                        //failure to delete row
                        blnSuccess = false;
                    }
                }
                finally
                {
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
