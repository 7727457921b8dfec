/*
 * Runs stored procedures that select, insert, update and delete rows of the typed tblPortalPaySick
 * table, either by lngWPK or filtered by one of three references. Each method other than the two
 * transactional overloads fetches a connection string from clsConnection, opens a new
 * SqlConnection inside a using block, runs one command and closes the connection, so every call is
 * a separate round trip. The InsertRow and UpdateRow overloads that take rcnn and rtrn run on the
 * caller's open connection inside the caller's transaction, leaving commit, rollback and closing
 * to the caller. Insert and update parameters come from clsDALPortalPaySickParameter.SetParameter.
 * Selects, updates and deletes return false when nothing was found or affected, and exceptions are
 * rethrown.
 */
using System;
using System.Data;
using IxneRex.Datasets.Standard;

using System.Data.SqlClient;
using System.Data.Common;

namespace IxneRex
{
    /// <summary>
    /// Holds no fields; each method builds its own clsConnection, command and parameter helper, so
    /// one instance can serve any number of calls.
    /// </summary>
    public class clsDALPortalPaySick
    {
        #region Methods

        #region SelectRow

        /// <summary>
        /// Runs spSelect1PortalPaySick for one lngWPK and loads the result into the caller's table,
        /// which must already be a non-null instance because Load is called on it directly.
        /// </summary>
        public bool SelectRow(long vlngWPK, ref dstPortalPaySick.tblPortalPaySickDataTable rdtPortalPaySick)
        {
            bool blnRetValue = true;
            String strSQL = "";
            String strConnection = "";

            try
            {
                clsConnection clsConnection = new clsConnection();
                // The flag returned by GetConnectionString becomes the starting result. In this
                // method it is only ever overwritten with false, so a false here makes the method
                // return false even when rows load.
                blnRetValue = clsConnection.GetConnectionString(ref strConnection);

                using (SqlConnection sQLConnection = new SqlConnection(strConnection))
                {
                    SqlCommand sQLCommand = new SqlCommand();
                    sQLCommand.CommandType = CommandType.StoredProcedure;
                    strSQL = "spSelect1PortalPaySick";

                    sQLCommand.CommandText = strSQL;

                    // The parameter is typed BigInt so it carries the full 64-bit long; an Int
                    // parameter could not hold keys above 2,147,483,647.
                    sQLCommand.Parameters.Add("@lngWPK", SqlDbType.BigInt).Value = vlngWPK;

                    sQLCommand.Connection = sQLConnection;
                    sQLConnection.Open();

                    // DataTable.Load merges incoming rows into existing ones with the same primary
                    // key when the table defines one, instead of duplicating them; without a key,
                    // rows are appended.
                    rdtPortalPaySick.Load(sQLCommand.ExecuteReader());

                    // Rows.Count covers the whole table after loading, so rows the caller's table
                    // already held make this test pass even if the procedure returned nothing.
                    if (rdtPortalPaySick.Rows.Count == 0)
                    {
                        blnRetValue = false;
                    }

                    // The using block also closes the connection on exit, including when an
                    // exception skips this line.
                    sQLConnection.Close();
                }
            }
            catch (SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception e)
            {
                // GetErrors returns only rows whose RowError is set, such as rows rejected by a
                // constraint during Load; the exception is rethrown either way.
                DataRow[] InErrorRows = rdtPortalPaySick.GetErrors();       // Have a look at the datatables rows collection to identify
                // which row is in error....
                blnRetValue = false;
                throw e;
            }
            return blnRetValue;

        }

        #endregion

        #region SelectRows

        /// <summary>
        /// Loads the result of spSelectAllPortalPaySick, which takes no parameters, into the
        /// caller's table; false means the table is still empty afterwards.
        /// </summary>
        public bool SelectRows(ref dstPortalPaySick.tblPortalPaySickDataTable rdtPortalPaySick)
        {
            bool blnRetValue = true;
            String strSQL = "";
            String strConnection = "";

            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRetValue = clsConnection.GetConnectionString(ref strConnection);

                using (SqlConnection sQLConnection = new SqlConnection(strConnection))
                {
                    SqlCommand sQLCommand = new SqlCommand();
                    sQLCommand.CommandType = CommandType.StoredProcedure;
                    strSQL = "spSelectAllPortalPaySick";

                    sQLCommand.CommandText = strSQL;


                    sQLCommand.Connection = sQLConnection;
                    sQLConnection.Open();

                    rdtPortalPaySick.Load(sQLCommand.ExecuteReader());

                    // An empty result is reported as false rather than as an exception, so callers
                    // must test the return value to detect "no rows".
                    if (rdtPortalPaySick.Rows.Count == 0)
                    {
                        blnRetValue = false;
                    }

                    sQLConnection.Close();
                }
            }
            catch (SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception e)
            {
                DataRow[] InErrorRows = rdtPortalPaySick.GetErrors();       // Have a look at the datatables rows collection to identify
                // which row is in error....
                blnRetValue = false;
                throw e;
            }
            return blnRetValue;

        }

        #endregion

        #region DeleteRow

        /// <summary>
        /// Deletes through spDelete1PortalPaySick by key. Only a count of exactly zero yields
        /// false, so the -1 that SQL Server reports when the procedure sets NOCOUNT ON still yields
        /// true.
        /// </summary>
        public bool DeleteRow(long vlngWPK)
        {
            bool blnRetValue = true;
            String strSQL = "";
            String strConnection = "";
            int intRecordsAffected = 0;
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRetValue = clsConnection.GetConnectionString(ref strConnection);

                using (SqlConnection sQLConnection = new SqlConnection(strConnection))
                {
                    SqlCommand sQLCommand = new SqlCommand();
                    sQLCommand.CommandType = CommandType.StoredProcedure;
                    strSQL = "spDelete1PortalPaySick";

                    sQLCommand.CommandText = strSQL;

                    sQLCommand.Parameters.Add("@lngWPK", SqlDbType.BigInt).Value = vlngWPK;

                    sQLCommand.Connection = sQLConnection;
                    sQLConnection.Open();

                    // The count sums rows affected by every statement the procedure runs, triggers
                    // included, so it need not equal the number of rows removed from this table.
                    intRecordsAffected = sQLCommand.ExecuteNonQuery();

                    if (intRecordsAffected == 0)
                    {
                        blnRetValue = false;
                    }


                    sQLConnection.Close();
                }
            }
            catch (SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRetValue = false;
                throw e;
            }

            return blnRetValue;
        }

        #endregion

        #region DeleteRows

        /// <summary>
        /// Runs spDeleteAllPortalPaySick with no parameters. A run that removes nothing reports
        /// zero rows and returns false, so false here does not signal an error.
        /// </summary>
        public bool DeleteRows()
        {
            bool blnRetValue = true;
            String strSQL = "";
            String strConnection = "";
            int intRecordsAffected = 0;
            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRetValue = clsConnection.GetConnectionString(ref strConnection);

                using (SqlConnection sQLConnection = new SqlConnection(strConnection))
                {
                    SqlCommand sQLCommand = new SqlCommand();
                    sQLCommand.CommandType = CommandType.StoredProcedure;
                    strSQL = "spDeleteAllPortalPaySick";

                    sQLCommand.CommandText = strSQL;



                    sQLCommand.Connection = sQLConnection;
                    sQLConnection.Open();

                    intRecordsAffected = sQLCommand.ExecuteNonQuery();

                    if (intRecordsAffected == 0)
                    {
                        blnRetValue = false;
                    }


                    sQLConnection.Close();
                }
            }
            catch (SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRetValue = false;
                throw e;
            }

            return blnRetValue;
        }

        #endregion

        #region InsertRow
        // long: WPKPortalPay is inserted and in one process sent out of the method
        //		 to be used in insert in other tables
        public bool InsertRow(dstPortalPaySick.tblPortalPaySickRow vdrPortalPaySick, ref long rlngWPKRowJustInserted)
        {
            // On success the result is whatever GetConnectionString returned, since no later line
            // on this path changes it; the new key comes back through rlngWPKRowJustInserted
            // instead.
            bool blnRetValue = true;
            String strSQL = "";
            String strConnection = "";

            // The helper is created outside the try, so a failure in its construction bypasses the
            // catch blocks below.
            clsDALPortalPaySickParameter clsDALPortalPaySickParameter = new clsDALPortalPaySickParameter();

            try
            {
                // create connection
                clsConnection clsConnection = new clsConnection();
                blnRetValue = clsConnection.GetConnectionString(ref strConnection);

                using (SqlConnection sQLConnection = new SqlConnection(strConnection))
                {
                    SqlCommand sQLCommand = new SqlCommand();
                    sQLCommand.CommandType = CommandType.StoredProcedure;
                    strSQL = "spInsertPortalPaySick";

                    sQLCommand.CommandText = strSQL;


                    // SetParameter receives Insert here and Update in UpdateRow, which lets the
                    // helper vary the parameter set for each procedure.
                    clsDALPortalPaySickParameter.SetParameter(ref sQLCommand, vdrPortalPaySick, clsEnum.enmSQLOperation.Insert);


                    sQLCommand.Connection = sQLConnection;
                    sQLConnection.Open();


                    // ExecuteScalar returns the first column of the first row, and the unboxing
                    // cast needs exactly a boxed Int64. A procedure that returns an int, a
                    // decimal, DBNull or no row makes this line throw, and that exception reaches
                    // the caller.
                    rlngWPKRowJustInserted = (long)sQLCommand.ExecuteScalar();
                    sQLConnection.Close();
                }
            }
            catch (SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRetValue = false;
                throw e;
            }

            return blnRetValue;
        }

        /// <summary>
        /// Performs the same insert on the caller's connection and transaction. rcnn must already
        /// be open and rtrn must belong to it; nothing here commits, rolls back or closes, so the
        /// row becomes permanent only when the caller commits.
        /// </summary>
        public bool InsertRow(dstPortalPaySick.tblPortalPaySickRow vdrPortalPaySick, ref long rlngWPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Unlike the other overload, this result stays true on success, because no
            // connection-string lookup runs here.
            bool blnRetValue = true;
            String strSQL = "";

            clsDALPortalPaySickParameter clsDALPortalPaySickParameter = new clsDALPortalPaySickParameter();

            try
            {

                SqlCommand sQLCommand = new SqlCommand();
                sQLCommand.CommandType = CommandType.StoredProcedure;
                strSQL = "spInsertPortalPaySick";
                sQLCommand.CommandText = strSQL;

                clsDALPortalPaySickParameter.SetParameter(ref sQLCommand, vdrPortalPaySick, clsEnum.enmSQLOperation.Insert);

                sQLCommand.Connection = rcnn;
                // Setting Transaction is required: SqlClient refuses to execute a command on a
                // connection with a pending local transaction unless the command's Transaction is
                // set to it.
                sQLCommand.Transaction = rtrn;

                rlngWPKRowJustInserted = (long)sQLCommand.ExecuteScalar();

            }
            catch (SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRetValue = false;
                throw e;
            }

            return blnRetValue;
        }

        #endregion

        #region UpdateRow

        /// <summary>
        /// Runs spUpdatePortalPaySick with the row's values on a fresh connection. It returns false
        /// when zero rows are reported; as with the deletes, -1 from a NOCOUNT procedure counts as
        /// success.
        /// </summary>
        public bool UpdateRow(dstPortalPaySick.tblPortalPaySickRow vdrPortalPaySick)
        {
            bool blnRetValue = true;
            String strSQL = "";
            String strConnection = "";
            int pintRecordsAffected = 0;
            clsDALPortalPaySickParameter clsDALPortalPaySickParameter = new clsDALPortalPaySickParameter();

            try
            {
                // create connection
                clsConnection clsConnection = new clsConnection();
                blnRetValue = clsConnection.GetConnectionString(ref strConnection);

                using (SqlConnection sQLConnection = new SqlConnection(strConnection))
                {
                    SqlCommand sQLCommand = new SqlCommand();
                    sQLCommand.CommandType = CommandType.StoredProcedure;
                    strSQL = "spUpdatePortalPaySick";

                    sQLCommand.CommandText = strSQL;


                    clsDALPortalPaySickParameter.SetParameter(ref sQLCommand, vdrPortalPaySick, clsEnum.enmSQLOperation.Update);

                    sQLCommand.Connection = sQLConnection;
                    sQLConnection.Open();


                    pintRecordsAffected = sQLCommand.ExecuteNonQuery();

                    if (pintRecordsAffected == 0)
                    {
                        blnRetValue = false;
                    }

                    sQLConnection.Close();
                }
            }
            catch (SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRetValue = false;
                throw e;
            }

            return blnRetValue;
        }

        /// <summary>
        /// The transactional form of UpdateRow uses the same procedure and zero-row rule on rcnn
        /// and rtrn as supplied. Both must be open and active, and the change persists only if the
        /// caller commits.
        /// </summary>
        public bool UpdateRow(dstPortalPaySick.tblPortalPaySickRow vdrPortalPaySick, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRetValue = true;
            String strSQL = "";
            int pintRecordsAffected = 0;
            clsDALPortalPaySickParameter clsDALPortalPaySickParameter = new clsDALPortalPaySickParameter();

            try
            {

                SqlCommand sQLCommand = new SqlCommand();
                sQLCommand.CommandType = CommandType.StoredProcedure;
                strSQL = "spUpdatePortalPaySick";

                sQLCommand.CommandText = strSQL;


                clsDALPortalPaySickParameter.SetParameter(ref sQLCommand, vdrPortalPaySick, clsEnum.enmSQLOperation.Update);

                sQLCommand.Connection = rcnn;
                sQLCommand.Transaction = rtrn;

                pintRecordsAffected = sQLCommand.ExecuteNonQuery();

                // A false return does not roll anything back; the caller decides whether a
                // zero-row update should abort the transaction.
                if (pintRecordsAffected == 0)
                {
                    blnRetValue = false;
                }

            }
            catch (SqlException)
            {
                blnRetValue = false;
                // A bare throw keeps the original stack trace.
                throw;
            }
            catch (Exception)
            {
                blnRetValue = false;
                throw;
            }

            return blnRetValue;
        }

        #endregion

        #region SelectByWFKPortalPay

        public bool SelectByWFKPortalPay(long vlngWFK, ref dstPortalPaySick.tblPortalPaySickDataTable rdtPortalPaySick)
        {
            bool blnRetValue = true;
            String strSQL = "";
            String strConnection = "";

            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRetValue = clsConnection.GetConnectionString(ref strConnection);

                using (SqlConnection sQLConnection = new SqlConnection(strConnection))
                {
                    SqlCommand sQLCommand = new SqlCommand();
                    sQLCommand.CommandType = CommandType.StoredProcedure;
                    strSQL = "spSelectByWFKForPortalPaySickByPortalPay";

                    sQLCommand.CommandText = strSQL;

                    sQLCommand.Parameters.Add("@lngWFK", SqlDbType.BigInt).Value = vlngWFK;

                    sQLCommand.Connection = sQLConnection;
                    sQLConnection.Open();

                    rdtPortalPaySick.Load(sQLCommand.ExecuteReader());

                    // As in SelectRow, rows the caller's table already held count toward this
                    // check.
                    if (rdtPortalPaySick.Rows.Count == 0)
                    {
                        blnRetValue = false;
                    }

                    sQLConnection.Close();
                }
            }
            catch (SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception e)
            {
                DataRow[] InErrorRows = rdtPortalPaySick.GetErrors();       // Have a look at the datatables rows collection to identify
                // which row is in error....
                blnRetValue = false;
                throw e;
            }
            return blnRetValue;

        }
        #endregion

        #region SelectByFKPay

        public bool SelectByFKPay(int vintFK, ref dstPortalPaySick.tblPortalPaySickDataTable rdtPortalPaySick)
        {
            bool blnRetValue = true;
            String strSQL = "";
            String strConnection = "";

            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRetValue = clsConnection.GetConnectionString(ref strConnection);

                using (SqlConnection sQLConnection = new SqlConnection(strConnection))
                {
                    SqlCommand sQLCommand = new SqlCommand();
                    sQLCommand.CommandType = CommandType.StoredProcedure;
                    strSQL = "spSelectByFKForPortalPaySickByPay";

                    sQLCommand.CommandText = strSQL;

                    sQLCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    sQLCommand.Connection = sQLConnection;
                    sQLConnection.Open();

                    rdtPortalPaySick.Load(sQLCommand.ExecuteReader());

                    if (rdtPortalPaySick.Rows.Count == 0)
                    {
                        blnRetValue = false;
                    }

                    sQLConnection.Close();
                }
            }
            catch (SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception e)
            {
                DataRow[] InErrorRows = rdtPortalPaySick.GetErrors();       // Have a look at the datatables rows collection to identify
                // which row is in error....
                blnRetValue = false;
                throw e;
            }
            return blnRetValue;

        }

        #endregion

        #region SelectByWFKPortalRegistration

        /// <summary>
        /// Follows the same pattern as SelectByWFKPortalPay but uses the registration procedure. A
        /// caller that reuses one table for both selects gets rows from both, merged by primary key
        /// if the table has one.
        /// </summary>
        public bool SelectByWFKPortalRegistration(long vlngWFK, ref dstPortalPaySick.tblPortalPaySickDataTable rdtPortalPaySick)
        {
            bool blnRetValue = true;
            String strSQL = "";
            String strConnection = "";

            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRetValue = clsConnection.GetConnectionString(ref strConnection);

                using (SqlConnection sQLConnection = new SqlConnection(strConnection))
                {
                    SqlCommand sQLCommand = new SqlCommand();
                    sQLCommand.CommandType = CommandType.StoredProcedure;
                    strSQL = "spSelectByWFKForPortalPaySickByPortalRegistration";

                    sQLCommand.CommandText = strSQL;

                    sQLCommand.Parameters.Add("@lngWFK", SqlDbType.BigInt).Value = vlngWFK;

                    sQLCommand.Connection = sQLConnection;
                    sQLConnection.Open();

                    rdtPortalPaySick.Load(sQLCommand.ExecuteReader());

                    if (rdtPortalPaySick.Rows.Count == 0)
                    {
                        blnRetValue = false;
                    }

                    sQLConnection.Close();
                }
            }
            catch (SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception e)
            {
                DataRow[] InErrorRows = rdtPortalPaySick.GetErrors();       // Have a look at the datatables rows collection to identify
                // which row is in error....
                blnRetValue = false;
                throw e;
            }
            return blnRetValue;

        }

        #endregion

        #region DeleteByWFKPortalPay
        /// <summary>
        /// Removes the rows matched by vlngWFK in one procedure call. False only means zero rows
        /// were reported, which also happens when the reference has no rows.
        /// </summary>
        public bool DeleteByWFKPortalPay(long vlngWFK)
        {
            bool blnRetValue = true;
            String strSQL = "";
            String strConnection = "";
            int intRecordsAffected = 0;

            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRetValue = clsConnection.GetConnectionString(ref strConnection);

                using (SqlConnection sQLConnection = new SqlConnection(strConnection))
                {
                    SqlCommand sQLCommand = new SqlCommand();
                    sQLCommand.CommandType = CommandType.StoredProcedure;
                    strSQL = "spDeleteByWFKForPortalPaySickByPortalPay";

                    sQLCommand.CommandText = strSQL;

                    sQLCommand.Parameters.Add("@lngWFK", SqlDbType.BigInt).Value = vlngWFK;

                    sQLCommand.Connection = sQLConnection;
                    sQLConnection.Open();

                    intRecordsAffected = sQLCommand.ExecuteNonQuery();

                    if (intRecordsAffected == 0)
                    {
                        blnRetValue = false;
                    }


                    sQLConnection.Close();
                }
            }
            catch (SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRetValue = false;
                throw e;
            }

            return blnRetValue;
        }
        #endregion

        #region DeleteByFKPay
        public bool DeleteByFKPay(int vintFK)
        {
            bool blnRetValue = true;
            String strSQL = "";
            String strConnection = "";
            int intRecordsAffected = 0;

            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRetValue = clsConnection.GetConnectionString(ref strConnection);

                using (SqlConnection sQLConnection = new SqlConnection(strConnection))
                {
                    SqlCommand sQLCommand = new SqlCommand();
                    sQLCommand.CommandType = CommandType.StoredProcedure;
                    strSQL = "spDeleteByFKForPortalPaySickByPay";

                    sQLCommand.CommandText = strSQL;

                    sQLCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    sQLCommand.Connection = sQLConnection;
                    sQLConnection.Open();

                    intRecordsAffected = sQLCommand.ExecuteNonQuery();

                    if (intRecordsAffected == 0)
                    {
                        blnRetValue = false;
                    }


                    sQLConnection.Close();
                }
            }
            catch (SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRetValue = false;
                throw e;
            }

            return blnRetValue;
        }
        #endregion

        #region DeleteByWFKPortalRegistration
        /// <summary>
        /// Deletes by the registration reference on its own connection. It runs outside any
        /// SqlTransaction the caller holds on another connection, so a later rollback there does
        /// not restore these rows.
        /// </summary>
        public bool DeleteByWFKPortalRegistration(long vlngWFK)
        {
            bool blnRetValue = true;
            String strSQL = "";
            String strConnection = "";
            int intRecordsAffected = 0;

            try
            {
                clsConnection clsConnection = new clsConnection();
                blnRetValue = clsConnection.GetConnectionString(ref strConnection);

                using (SqlConnection sQLConnection = new SqlConnection(strConnection))
                {
                    SqlCommand sQLCommand = new SqlCommand();
                    sQLCommand.CommandType = CommandType.StoredProcedure;
                    strSQL = "spDeleteByWFKForPortalPaySickByPortalRegistration";

                    sQLCommand.CommandText = strSQL;

                    sQLCommand.Parameters.Add("@lngWFK", SqlDbType.BigInt).Value = vlngWFK;

                    sQLCommand.Connection = sQLConnection;
                    sQLConnection.Open();

                    intRecordsAffected = sQLCommand.ExecuteNonQuery();

                    if (intRecordsAffected == 0)
                    {
                        blnRetValue = false;
                    }


                    sQLConnection.Close();
                }
            }
            catch (SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRetValue = false;
                throw e;
            }

            // This line is reached only when no exception occurred. The value is false when zero
            // rows were affected or when the connection-string lookup returned false.
            return blnRetValue;
        }
        #endregion

        #endregion Methods
    }
}
