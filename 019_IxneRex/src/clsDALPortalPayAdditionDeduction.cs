/*
 * Reads, deletes, inserts and updates rows of the typed tblPortalPayAdditionDeduction table
 * through one stored procedure per operation. Each method gets a connection string from
 * clsConnection, builds a stored-procedure SqlCommand and opens its own SqlConnection. It then
 * runs the command and closes the connection in a finally block. The InsertRow and UpdateRow
 * overloads that take a connection and transaction run on the caller's open connection instead,
 * and leave opening, committing and closing to the caller. Every catch block rethrows, so a false
 * return never stands for a caught exception; no state is kept between calls.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Web;


using IxneRex.Datasets.Standard;

namespace IxneRex
{
    /// <summary>
    /// Has no fields, so an instance carries nothing from one call to the next; each call makes its
    /// own clsConnection, SqlConnection and SqlCommand.
    /// </summary>
    public class clsDALPortalPayAdditionDeduction
    {
        #region "SELECT"
        /// <summary>
        /// Loads the row keyed by vlngWPK into the caller's table through
        /// spSelect1PortalPayAdditionDeduction. It returns true when the table holds at least one
        /// row afterwards. The table is filled, not replaced, so rows already in it count too: a
        /// table holding 2 rows before a call that matches nothing still returns true.
        /// </summary>
        public bool SelectRow(long vlngWPK, ref dstPortalPayAdditionDeduction.tblPortalPayAdditionDeductionDataTable rdtPortalPayAdditionDeduction)
        {
            // Starts true but is overwritten by GetConnectionString's result, so a false from that
            // call survives even when rows are found.
            bool blnResult = true;
            string strConnString = "";
            string strSQLStatement = "";

            try
            {
                clsConnection objConnection = new clsConnection();

                // GetConnectionString fills strConnString through the ref argument, and its bool
                // becomes the provisional result. The method goes on to build and open the
                // connection whatever that bool was.
                blnResult = objConnection.GetConnectionString(ref strConnString);

                // Closing in the finally block below hands the connection back to the ADO.NET
                // pool, which SqlClient uses by default, rather than ending the physical link.
                SqlConnection sqlCnnPooling = new SqlConnection(strConnString);
                SqlCommand sqlCmmPooling = new SqlCommand();
                // With StoredProcedure, CommandText is taken as a procedure name and the values
                // travel as typed parameters, never spliced into SQL text.
                sqlCmmPooling.CommandType = CommandType.StoredProcedure;

                strSQLStatement = "spSelect1PortalPayAdditionDeduction";
                sqlCmmPooling.CommandText = strSQLStatement;
                // The key is sent as BigInt to match the long argument; the name must match the
                // parameter declared by the procedure.
                sqlCmmPooling.Parameters.Add("@lngWPK", SqlDbType.BigInt).Value = vlngWPK;
                sqlCmmPooling.Connection = sqlCnnPooling;

                // Open happens before the inner try, so the finally that closes the connection
                // only covers work done after a successful Open.
                sqlCnnPooling.Open();
                try
                {
                    // Load reads the first result set into the table, merging rows whose primary
                    // key already exists and appending the others.
                    rdtPortalPayAdditionDeduction.Load(sqlCmmPooling.ExecuteReader());

                    // Checks the whole table after loading, not just the rows this procedure
                    // returned.
                    if (rdtPortalPayAdditionDeduction.Rows.Count == 0)
                    {
                        blnResult = false;
                    }
                }
                finally
                {
                    // Runs whether Load succeeds or throws, so the connection is closed before an
                    // exception reaches the catch blocks below.
                    sqlCnnPooling.Close();
                }
            }
            catch (SqlException sqlexcError)
            {
                blnResult = false;
                throw (sqlexcError);
            }
            catch (Exception excError)
            {
                // GetErrors returns the rows of the table that carry errors, for example
                // constraint failures raised while loading, before the exception is rethrown.
                System.Data.DataRow[] errRows = rdtPortalPayAdditionDeduction.GetErrors();
                blnResult = false;
                throw (excError);
            }

            // Reached only without an exception: true when GetConnectionString returned true and
            // the table is non-empty.
            return blnResult;
        }

        /// <summary>
        /// Same flow as SelectRow, but it runs spSelectAllPortalPayAdditionDeduction with no
        /// parameters and loads every row the procedure returns. If the table was empty and the
        /// procedure returns nothing, the result is false.
        /// </summary>
        public bool SelectRows(ref dstPortalPayAdditionDeduction.tblPortalPayAdditionDeductionDataTable rdtPortalPayAdditionDeduction)
        {
            bool blnResult = true;
            string strConnString = "";
            string strSQLStatement = "";

            try
            {
                clsConnection objConnection = new clsConnection();

                blnResult = objConnection.GetConnectionString(ref strConnString);

                SqlConnection sqlCnnPooling = new SqlConnection(strConnString);
                SqlCommand sqlCmmPooling = new SqlCommand();
                sqlCmmPooling.CommandType = CommandType.StoredProcedure;

                strSQLStatement = "spSelectAllPortalPayAdditionDeduction";
                sqlCmmPooling.CommandText = strSQLStatement;
                sqlCmmPooling.Connection = sqlCnnPooling;

                sqlCnnPooling.Open();
                try
                {
                    // With no filter, the whole result set is buffered into the table in this one
                    // call, so memory use grows with the number of rows returned.
                    rdtPortalPayAdditionDeduction.Load(sqlCmmPooling.ExecuteReader());

                    // An empty result on an empty table is reported as false, not as an error.
                    if (rdtPortalPayAdditionDeduction.Rows.Count == 0)
                    {
                        blnResult = false;
                    }
                }
                finally
                {
                    sqlCnnPooling.Close();
                }
            }
            catch (SqlException sqlexcError)
            {
                blnResult = false;
                throw (sqlexcError);
            }
            catch (Exception excError)
            {
                System.Data.DataRow[] errRows = rdtPortalPayAdditionDeduction.GetErrors();
                blnResult = false;
                throw (excError);
            }

            return blnResult;
        }

        #endregion


        #region "DELETE"
        /// <summary>
        /// Deletes the row keyed by vlngWPK through spDelete1PortalPayAdditionDeduction. It returns
        /// false when no row was affected, so deleting a key that does not exist, or one already
        /// deleted, yields false instead of an exception.
        /// </summary>
        public bool DeleteRow(long vlngWPK)
        {
            bool blnResult = true;
            string strConnString = "";
            string strSQLStatement = "";
            int intRowAffected = 0;

            try
            {
                clsConnection objConnection = new clsConnection();

                blnResult = objConnection.GetConnectionString(ref strConnString);

                SqlConnection sqlCnnPooling = new SqlConnection(strConnString);
                SqlCommand sqlCmmPooling = new SqlCommand();
                sqlCmmPooling.CommandType = CommandType.StoredProcedure;

                strSQLStatement = "spDelete1PortalPayAdditionDeduction";
                sqlCmmPooling.CommandText = strSQLStatement;
                sqlCmmPooling.Parameters.Add("@lngWPK", SqlDbType.BigInt).Value = vlngWPK;
                sqlCmmPooling.Connection = sqlCnnPooling;

                sqlCnnPooling.Open();
                try
                {
                    // ExecuteNonQuery returns the affected-row count reported by the server. A
                    // procedure that turns row counts off reports -1, which is not zero and so
                    // counts as success.
                    intRowAffected = sqlCmmPooling.ExecuteNonQuery();

                    // Zero affected rows is the only non-exception case that turns a true result
                    // into false.
                    if (intRowAffected == 0)
                    {
                        blnResult = false;
                    }
                }
                finally
                {
                    // Closes the connection even when ExecuteNonQuery throws, before the rethrow.
                    sqlCnnPooling.Close();
                }
            }
            catch (SqlException sqlexcError)
            {
                blnResult = false;
                throw (sqlexcError);
            }
            catch (Exception excError)
            {
                blnResult = false;
                throw (excError);
            }

            return blnResult;
        }

        /// <summary>
        /// Runs spDeleteAllPortalPayAdditionDeduction with no parameters, acting on whatever set of
        /// rows that procedure targets. The result is false when the reported count is zero, for
        /// example when nothing was left to delete.
        /// </summary>
        public bool DeleteRows()
        {
            bool blnResult = true;
            string strConnString = "";
            string strSQLStatement = "";
            int intRowAffected = 0;

            try
            {
                clsConnection objConnection = new clsConnection();

                blnResult = objConnection.GetConnectionString(ref strConnString);

                SqlConnection sqlCnnPooling = new SqlConnection(strConnString);
                SqlCommand sqlCmmPooling = new SqlCommand();
                sqlCmmPooling.CommandType = CommandType.StoredProcedure;

                strSQLStatement = "spDeleteAllPortalPayAdditionDeduction";
                sqlCmmPooling.CommandText = strSQLStatement;
                sqlCmmPooling.Connection = sqlCnnPooling;

                sqlCnnPooling.Open();
                try
                {
                    // One call removes the whole set; there is no per-row loop or batching here.
                    intRowAffected = sqlCmmPooling.ExecuteNonQuery();

                    if (intRowAffected == 0)
                    {
                        blnResult = false;
                    }
                }
                finally
                {
                    sqlCnnPooling.Close();
                }
            }
            catch (SqlException sqlexcError)
            {
                blnResult = false;
                throw (sqlexcError);
            }
            catch (Exception excError)
            {
                blnResult = false;
                throw (excError);
            }

            return blnResult;
        }
        #endregion


        #region "INSERT"
        /// <summary>
        /// Inserts one typed row through spInsertPortalPayAdditionDeduction on its own connection
        /// and hands the new key back through rlngWPKRowJustInserted. The bool returned is
        /// GetConnectionString's result; no affected-row check is made.
        /// </summary>
        public bool InsertRow
            (dstPortalPayAdditionDeduction.tblPortalPayAdditionDeductionRow vdrPortalPayAdditionDeduction, ref long rlngWPKRowJustInserted)
        {
            bool blnResult = true;
            string strConnString = "";
            string strSQLStatement = "";
            // The parameter builder is created before the try so it is ready when the command
            // exists; it holds nothing across calls.
            clsDALPortalPayAdditionDeductionParameter cdpDALPortalPayAdditionDeductionParameter
                    = new clsDALPortalPayAdditionDeductionParameter();

            try
            {
                clsConnection objConnection = new clsConnection();

                blnResult = objConnection.GetConnectionString(ref strConnString);

                SqlConnection sqlCnnPooling = new SqlConnection(strConnString);
                SqlCommand sqlCmmPooling = new SqlCommand();
                sqlCmmPooling.CommandType = CommandType.StoredProcedure;

                strSQLStatement = "spInsertPortalPayAdditionDeduction";
                sqlCmmPooling.CommandText = strSQLStatement;
                // SetParameter receives the command by reference, together with the row and the
                // Insert operation. No parameters are added in this method, so every input the
                // procedure needs comes from that call.
                cdpDALPortalPayAdditionDeductionParameter.SetParameter(ref sqlCmmPooling, vdrPortalPayAdditionDeduction, clsEnum.enmSQLOperation.Insert);
                sqlCmmPooling.Connection = sqlCnnPooling;

                sqlCnnPooling.Open();
                try
                {
                    // ExecuteScalar returns the first column of the first row. The unboxing cast
                    // needs that value to be a bigint, so a null or a decimal throws. In that case
                    // rlngWPKRowJustInserted keeps the caller's value and the exception is
                    // rethrown below.
                    rlngWPKRowJustInserted = (long)sqlCmmPooling.ExecuteScalar();
                }
                finally
                {
                    // Runs after ExecuteScalar whether or not it or the cast threw, so the pooled
                    // connection is released in both cases.
                    sqlCnnPooling.Close();
                }

            }
            catch (SqlException sqlexcError)
            {
                blnResult = false;
                throw (sqlexcError);
            }
            catch (Exception excError)
            {
                blnResult = false;
                throw (excError);
            }

            return blnResult;
        }


        /// <summary>
        /// Runs the same insert on the caller's connection inside rtrn, so it commits or rolls back
        /// together with the caller's other work. rcnn must already be open and must own rtrn. This
        /// overload never opens, closes, commits or rolls back, and does not reassign the ref
        /// arguments.
        /// </summary>
        public bool InsertRow
            (dstPortalPayAdditionDeduction.tblPortalPayAdditionDeductionRow vdrPortalPayAdditionDeduction, 
            ref long rlngWPKRowJustInserted,
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnResult = true;
            string strSQLStatement = "";
            clsDALPortalPayAdditionDeductionParameter cdpDALPortalPayAdditionDeductionParameter
                    = new clsDALPortalPayAdditionDeductionParameter();

            try
            {

                // No clsConnection is used here; the connection string of rcnn decides which
                // database is written.
                SqlCommand sqlCmmPooling = new SqlCommand();
                sqlCmmPooling.CommandType = CommandType.StoredProcedure;

                strSQLStatement = "spInsertPortalPayAdditionDeduction";
                sqlCmmPooling.CommandText = strSQLStatement;
                cdpDALPortalPayAdditionDeductionParameter.SetParameter(ref sqlCmmPooling, vdrPortalPayAdditionDeduction, clsEnum.enmSQLOperation.Insert);
                sqlCmmPooling.Connection = rcnn;
                // SqlClient refuses to run a command on a connection with a pending local
                // transaction unless the command is given that transaction, so this assignment is
                // required.
                sqlCmmPooling.Transaction = rtrn;

                // No finally closes anything here. The connection stays open for the caller's next
                // step, and after a failure the transaction is left for the caller to roll back.
                // The same bigint cast rule as the other InsertRow applies.
                rlngWPKRowJustInserted = (long)sqlCmmPooling.ExecuteScalar();

            }
            catch (SqlException sqlexcError)
            {
                blnResult = false;
                throw (sqlexcError);
            }
            catch (Exception excError)
            {
                blnResult = false;
                throw (excError);
            }

            // Always true when no exception occurs, since there is neither a connection-string
            // step nor a row check.
            return blnResult;
        }

        #endregion


        #region "UPDATE"
        /// <summary>
        /// Updates one typed row through spUpdatePortalPayAdditionDeduction, with SetParameter
        /// filling the command from the row for the Update operation. It returns false when no row
        /// was affected, for example when no stored row matches the values sent.
        /// </summary>
        public bool UpdateRow
                (dstPortalPayAdditionDeduction.tblPortalPayAdditionDeductionRow vdrPortalPayAdditionDeduction)
        {
            bool blnResult = true;
            string strConnString = "";
            string strSQLStatement = "";
            int intRowAffected = 0;
            clsDALPortalPayAdditionDeductionParameter cdpDALPortalPayAdditionDeductionParameter
                    = new clsDALPortalPayAdditionDeductionParameter();

            try
            {
                clsConnection objConnection = new clsConnection();
                blnResult = objConnection.GetConnectionString(ref strConnString);
                SqlConnection sqlCnnPooling = new SqlConnection(strConnString);

                SqlCommand sqlCmmPooling = new SqlCommand();
                sqlCmmPooling.CommandType = CommandType.StoredProcedure;

                strSQLStatement = "spUpdatePortalPayAdditionDeduction";
                sqlCmmPooling.CommandText = strSQLStatement;

                // Passing Update rather than Insert lets SetParameter build the parameter set for
                // this procedure from the same row type.
                cdpDALPortalPayAdditionDeductionParameter.SetParameter(ref sqlCmmPooling, vdrPortalPayAdditionDeduction, clsEnum.enmSQLOperation.Update);
                sqlCmmPooling.Connection = sqlCnnPooling;

                sqlCnnPooling.Open();
                try
                {
                    // The affected-row count is the only signal that a matching row existed;
                    // nothing is read back into the row.
                    intRowAffected = sqlCmmPooling.ExecuteNonQuery();

                    if (intRowAffected == 0)
                    {
                        blnResult = false;
                    }
                }
                finally
                {
                    sqlCnnPooling.Close();
                }
            }
            catch (SqlException sqlexcError)
            {
                blnResult = false;
                throw (sqlexcError);
            }
            catch (Exception excError)
            {
                blnResult = false;
                throw (excError);
            }

            return blnResult;
        }

        /// <summary>
        /// Runs the same update on the caller's open connection inside rtrn and never opens or
        /// closes it. A false result from zero affected rows does not roll anything back; the
        /// caller decides whether that should abort the transaction.
        /// </summary>
        public bool UpdateRow
        (dstPortalPayAdditionDeduction.tblPortalPayAdditionDeductionRow vdrPortalPayAdditionDeduction, 
        ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnResult = true;
            string strSQLStatement = "";
            int intRowAffected = 0;
            clsDALPortalPayAdditionDeductionParameter cdpDALPortalPayAdditionDeductionParameter
                    = new clsDALPortalPayAdditionDeductionParameter();

            try
            {

                SqlCommand sqlCmmPooling = new SqlCommand();
                sqlCmmPooling.CommandType = CommandType.StoredProcedure;

                strSQLStatement = "spUpdatePortalPayAdditionDeduction";
                sqlCmmPooling.CommandText = strSQLStatement;

                cdpDALPortalPayAdditionDeductionParameter.SetParameter(ref sqlCmmPooling, vdrPortalPayAdditionDeduction, clsEnum.enmSQLOperation.Update);
                sqlCmmPooling.Connection = rcnn;
                // Binds the command to the caller's transaction, which SqlClient requires on a
                // connection with a pending local transaction.
                sqlCmmPooling.Transaction = rtrn;


                intRowAffected = sqlCmmPooling.ExecuteNonQuery();

                // Unlike the transactional InsertRow, this overload checks the affected-row count,
                // so a missing row gives false.
                if (intRowAffected == 0)
                {
                    blnResult = false;
                }

            }
            catch (SqlException)
            {
                blnResult = false;
                // A bare throw rethrows the caught exception with its original stack trace.
                throw;
            }
            catch (Exception )
            {
                blnResult = false;
                throw;
            }

            return blnResult;
        }

        #endregion

        #region "SELECT BY FK"
        /// <summary>
        /// Loads every row whose foreign key matches vlngWFK through
        /// spSelectByWFKForPortalPayAdditionDeductionByPortalPay. The load-then-count rule of
        /// SelectRow applies: false means the table is still empty or GetConnectionString returned
        /// false.
        /// </summary>
        public bool SelectByWFKPortalPay(long vlngWFK, ref dstPortalPayAdditionDeduction.tblPortalPayAdditionDeductionDataTable rdtPortalPayAdditionDeduction)
        {
            bool blnResult = true;
            string strConnString = "";
            string strSQLStatement = "";

            try
            {
                clsConnection objConnection = new clsConnection();

                blnResult = objConnection.GetConnectionString(ref strConnString);

                SqlConnection sqlCnnPooling = new SqlConnection(strConnString);
                SqlCommand sqlCmmPooling = new SqlCommand();
                sqlCmmPooling.CommandType = CommandType.StoredProcedure;

                strSQLStatement = "spSelectByWFKForPortalPayAdditionDeductionByPortalPay";
                sqlCmmPooling.CommandText = strSQLStatement;
                // The foreign key goes out as BigInt under @lngWFK; the procedure chooses which
                // column it compares against.
                sqlCmmPooling.Parameters.Add("@lngWFK", SqlDbType.BigInt).Value = vlngWFK;
                sqlCmmPooling.Connection = sqlCnnPooling;

                sqlCnnPooling.Open();
                try
                {
                    rdtPortalPayAdditionDeduction.Load(sqlCmmPooling.ExecuteReader());

                    if (rdtPortalPayAdditionDeduction.Rows.Count == 0)
                    {
                        blnResult = false;
                    }
                }
                finally
                {
                    sqlCnnPooling.Close();
                }
            }
            catch (SqlException sqlexcError)
            {
                blnResult = false;
                throw (sqlexcError);
            }
            catch (Exception excError)
            {
                System.Data.DataRow[] errRows = rdtPortalPayAdditionDeduction.GetErrors();
                blnResult = false;
                throw (excError);
            }

            return blnResult;
        }

        /// <summary>
        /// Same pattern keyed by the 32-bit vintFK through
        /// spSelectByFKForPortalPayAdditionDeductionByPay. Because the argument is int, only values
        /// in the int range can be passed.
        /// </summary>
        public bool SelectByFKPay(int vintFK, ref dstPortalPayAdditionDeduction.tblPortalPayAdditionDeductionDataTable rdtPortalPayAdditionDeduction)
        {
            bool blnResult = true;
            string strConnString = "";
            string strSQLStatement = "";

            try
            {
                clsConnection objConnection = new clsConnection();

                blnResult = objConnection.GetConnectionString(ref strConnString);

                SqlConnection sqlCnnPooling = new SqlConnection(strConnString);
                SqlCommand sqlCmmPooling = new SqlCommand();
                sqlCmmPooling.CommandType = CommandType.StoredProcedure;

                strSQLStatement = "spSelectByFKForPortalPayAdditionDeductionByPay";
                sqlCmmPooling.CommandText = strSQLStatement;
                // Sent as SqlDbType.Int under the name @lngFK; both the type and the name must
                // match the procedure's declaration.
                sqlCmmPooling.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                sqlCmmPooling.Connection = sqlCnnPooling;

                sqlCnnPooling.Open();
                try
                {
                    rdtPortalPayAdditionDeduction.Load(sqlCmmPooling.ExecuteReader());

                    if (rdtPortalPayAdditionDeduction.Rows.Count == 0)
                    {
                        blnResult = false;
                    }
                }
                finally
                {
                    sqlCnnPooling.Close();
                }
            }
            catch (SqlException sqlexcError)
            {
                blnResult = false;
                throw (sqlexcError);
            }
            catch (Exception excError)
            {
                System.Data.DataRow[] errRows = rdtPortalPayAdditionDeduction.GetErrors();
                blnResult = false;
                throw (excError);
            }

            return blnResult;
        }

        /// <summary>
        /// Loads the rows matching vlngWFK through
        /// spSelectByWFKForPortalPayAdditionDeductionByPortalAdditionDeduction, following the same
        /// open, load, count and close steps as the other selects.
        /// </summary>
        public bool SelectByWFKPortalAdditionDeduction(long vlngWFK, ref dstPortalPayAdditionDeduction.tblPortalPayAdditionDeductionDataTable rdtPortalPayAdditionDeduction)
        {
            bool blnResult = true;
            string strConnString = "";
            string strSQLStatement = "";

            try
            {
                clsConnection objConnection = new clsConnection();

                blnResult = objConnection.GetConnectionString(ref strConnString);

                SqlConnection sqlCnnPooling = new SqlConnection(strConnString);
                SqlCommand sqlCmmPooling = new SqlCommand();
                sqlCmmPooling.CommandType = CommandType.StoredProcedure;

                strSQLStatement = "spSelectByWFKForPortalPayAdditionDeductionByPortalAdditionDeduction";
                sqlCmmPooling.CommandText = strSQLStatement;
                sqlCmmPooling.Parameters.Add("@lngWFK", SqlDbType.BigInt).Value = vlngWFK;
                sqlCmmPooling.Connection = sqlCnnPooling;

                sqlCnnPooling.Open();
                try
                {
                    // Rows from earlier calls on the same table stay in it, so calling this after
                    // another select combines both results.
                    rdtPortalPayAdditionDeduction.Load(sqlCmmPooling.ExecuteReader());

                    if (rdtPortalPayAdditionDeduction.Rows.Count == 0)
                    {
                        blnResult = false;
                    }
                }
                finally
                {
                    sqlCnnPooling.Close();
                }
            }
            catch (SqlException sqlexcError)
            {
                blnResult = false;
                throw (sqlexcError);
            }
            catch (Exception excError)
            {
                System.Data.DataRow[] errRows = rdtPortalPayAdditionDeduction.GetErrors();
                blnResult = false;
                throw (excError);
            }

            return blnResult;
        }

        /// <summary>
        /// Loads the rows matching vlngWFK through
        /// spSelectByWFKForPortalPayAdditionDeductionByPortalDepartment; the same empty-table rule
        /// decides the result.
        /// </summary>
        public bool SelectByWFKPortalDepartment(long vlngWFK, ref dstPortalPayAdditionDeduction.tblPortalPayAdditionDeductionDataTable rdtPortalPayAdditionDeduction)
        {
            bool blnResult = true;
            string strConnString = "";
            string strSQLStatement = "";

            try
            {
                clsConnection objConnection = new clsConnection();

                blnResult = objConnection.GetConnectionString(ref strConnString);

                SqlConnection sqlCnnPooling = new SqlConnection(strConnString);
                SqlCommand sqlCmmPooling = new SqlCommand();
                sqlCmmPooling.CommandType = CommandType.StoredProcedure;

                strSQLStatement = "spSelectByWFKForPortalPayAdditionDeductionByPortalDepartment";
                sqlCmmPooling.CommandText = strSQLStatement;
                sqlCmmPooling.Parameters.Add("@lngWFK", SqlDbType.BigInt).Value = vlngWFK;
                sqlCmmPooling.Connection = sqlCnnPooling;

                sqlCnnPooling.Open();
                try
                {
                    // Matching is done entirely by the procedure; this method adds no filtering of
                    // its own.
                    rdtPortalPayAdditionDeduction.Load(sqlCmmPooling.ExecuteReader());

                    if (rdtPortalPayAdditionDeduction.Rows.Count == 0)
                    {
                        blnResult = false;
                    }
                }
                finally
                {
                    sqlCnnPooling.Close();
                }
            }
            catch (SqlException sqlexcError)
            {
                blnResult = false;
                throw (sqlexcError);
            }
            catch (Exception excError)
            {
                System.Data.DataRow[] errRows = rdtPortalPayAdditionDeduction.GetErrors();
                blnResult = false;
                throw (excError);
            }

            return blnResult;
        }

        /// <summary>
        /// Loads the rows matching vlngWFK through
        /// spSelectByWFKForPortalPayAdditionDeductionByPortalRegistration, with the same result
        /// rules as the other foreign-key selects.
        /// </summary>
        public bool SelectByWFKPortalRegistration(long vlngWFK, ref dstPortalPayAdditionDeduction.tblPortalPayAdditionDeductionDataTable rdtPortalPayAdditionDeduction)
        {
            bool blnResult = true;
            string strConnString = "";
            string strSQLStatement = "";

            try
            {
                clsConnection objConnection = new clsConnection();

                blnResult = objConnection.GetConnectionString(ref strConnString);

                SqlConnection sqlCnnPooling = new SqlConnection(strConnString);
                SqlCommand sqlCmmPooling = new SqlCommand();
                sqlCmmPooling.CommandType = CommandType.StoredProcedure;

                strSQLStatement = "spSelectByWFKForPortalPayAdditionDeductionByPortalRegistration";
                sqlCmmPooling.CommandText = strSQLStatement;
                sqlCmmPooling.Parameters.Add("@lngWFK", SqlDbType.BigInt).Value = vlngWFK;
                sqlCmmPooling.Connection = sqlCnnPooling;

                sqlCnnPooling.Open();
                try
                {
                    // A prefilled table can make the result true even when this key matched
                    // nothing.
                    rdtPortalPayAdditionDeduction.Load(sqlCmmPooling.ExecuteReader());

                    if (rdtPortalPayAdditionDeduction.Rows.Count == 0)
                    {
                        blnResult = false;
                    }
                }
                finally
                {
                    sqlCnnPooling.Close();
                }
            }
            catch (SqlException sqlexcError)
            {
                blnResult = false;
                throw (sqlexcError);
            }
            catch (Exception excError)
            {
                System.Data.DataRow[] errRows = rdtPortalPayAdditionDeduction.GetErrors();
                blnResult = false;
                throw (excError);
            }

            return blnResult;
        }
        #endregion


        #region "DELETE BY FK"
        /// <summary>
        /// Deletes every row whose foreign key matches vlngWFK through
        /// spDeleteByWFKForPortalPayAdditionDeductionByPortalPay. The result is false when none
        /// matched, so a key with no related rows gives false, not an exception.
        /// </summary>
        public bool DeleteByWFKPortalPay(long vlngWFK)
        {
            bool blnResult = true;
            string strConnString = "";
            string strSQLStatement = "";
            int intRowAffected = 0;

            try
            {
                clsConnection objConnection = new clsConnection();

                blnResult = objConnection.GetConnectionString(ref strConnString);

                SqlConnection sqlCnnPooling = new SqlConnection(strConnString);
                SqlCommand sqlCmmPooling = new SqlCommand();
                sqlCmmPooling.CommandType = CommandType.StoredProcedure;

                strSQLStatement = "spDeleteByWFKForPortalPayAdditionDeductionByPortalPay";
                sqlCmmPooling.CommandText = strSQLStatement;
                sqlCmmPooling.Parameters.Add("@lngWFK", SqlDbType.BigInt).Value = vlngWFK;
                sqlCmmPooling.Connection = sqlCnnPooling;

                sqlCnnPooling.Open();
                try
                {
                    // The count covers all rows the procedure removed; with 3 matching rows it is
                    // 3 and the result stays true.
                    intRowAffected = sqlCmmPooling.ExecuteNonQuery();

                    if (intRowAffected == 0)
                    {
                        blnResult = false;
                    }
                }
                finally
                {
                    sqlCnnPooling.Close();
                }
            }
            catch (SqlException sqlexcError)
            {
                blnResult = false;
                throw (sqlexcError);
            }
            catch (Exception excError)
            {
                blnResult = false;
                throw (excError);
            }

            return blnResult;
        }

        public bool DeleteByFKPay(int vintFK)
        {
            bool blnResult = true;
            string strConnString = "";
            string strSQLStatement = "";
            int intRowAffected = 0;

            try
            {
                clsConnection objConnection = new clsConnection();

                blnResult = objConnection.GetConnectionString(ref strConnString);

                SqlConnection sqlCnnPooling = new SqlConnection(strConnString);
                SqlCommand sqlCmmPooling = new SqlCommand();
                sqlCmmPooling.CommandType = CommandType.StoredProcedure;

                strSQLStatement = "spDeleteByFKForPortalPayAdditionDeductionByPay";
                sqlCmmPooling.CommandText = strSQLStatement;
                sqlCmmPooling.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                sqlCmmPooling.Connection = sqlCnnPooling;

                sqlCnnPooling.Open();
                try
                {
                    // Zero affected rows, including when the key was already cleared, turns the
                    // result false.
                    intRowAffected = sqlCmmPooling.ExecuteNonQuery();

                    if (intRowAffected == 0)
                    {
                        blnResult = false;
                    }
                }
                finally
                {
                    sqlCnnPooling.Close();
                }
            }
            catch (SqlException sqlexcError)
            {
                blnResult = false;
                throw (sqlexcError);
            }
            catch (Exception excError)
            {
                blnResult = false;
                throw (excError);
            }

            return blnResult;
        }

        /// <summary>
        /// Deletes the rows matching vlngWFK through
        /// spDeleteByWFKForPortalPayAdditionDeductionByPortalAdditionDeduction on its own
        /// connection. It does not join a caller's transaction, so it commits on its own.
        /// </summary>
        public bool DeleteByWFKPortalAdditionDeduction(long vlngWFK)
        {
            bool blnResult = true;
            string strConnString = "";
            string strSQLStatement = "";
            int intRowAffected = 0;

            try
            {
                clsConnection objConnection = new clsConnection();

                blnResult = objConnection.GetConnectionString(ref strConnString);

                SqlConnection sqlCnnPooling = new SqlConnection(strConnString);
                SqlCommand sqlCmmPooling = new SqlCommand();
                sqlCmmPooling.CommandType = CommandType.StoredProcedure;

                strSQLStatement = "spDeleteByWFKForPortalPayAdditionDeductionByPortalAdditionDeduction";
                sqlCmmPooling.CommandText = strSQLStatement;
                sqlCmmPooling.Parameters.Add("@lngWFK", SqlDbType.BigInt).Value = vlngWFK;
                sqlCmmPooling.Connection = sqlCnnPooling;

                sqlCnnPooling.Open();
                try
                {
                    // Row counts reported as -1, as happens when the procedure turns row counts
                    // off, count as success.
                    intRowAffected = sqlCmmPooling.ExecuteNonQuery();

                    if (intRowAffected == 0)
                    {
                        blnResult = false;
                    }
                }
                finally
                {
                    sqlCnnPooling.Close();
                }
            }
            catch (SqlException sqlexcError)
            {
                blnResult = false;
                throw (sqlexcError);
            }
            catch (Exception excError)
            {
                blnResult = false;
                throw (excError);
            }

            return blnResult;
        }

        /// <summary>
        /// Deletes the rows matching vlngWFK through
        /// spDeleteByWFKForPortalPayAdditionDeductionByPortalDepartment, with the same
        /// zero-rows-means-false rule.
        /// </summary>
        public bool DeleteByWFKPortalDepartment(long vlngWFK)
        {
            bool blnResult = true;
            string strConnString = "";
            string strSQLStatement = "";
            int intRowAffected = 0;

            try
            {
                clsConnection objConnection = new clsConnection();

                blnResult = objConnection.GetConnectionString(ref strConnString);

                SqlConnection sqlCnnPooling = new SqlConnection(strConnString);
                SqlCommand sqlCmmPooling = new SqlCommand();
                sqlCmmPooling.CommandType = CommandType.StoredProcedure;

                strSQLStatement = "spDeleteByWFKForPortalPayAdditionDeductionByPortalDepartment";
                sqlCmmPooling.CommandText = strSQLStatement;
                sqlCmmPooling.Parameters.Add("@lngWFK", SqlDbType.BigInt).Value = vlngWFK;
                sqlCmmPooling.Connection = sqlCnnPooling;

                sqlCnnPooling.Open();
                try
                {
                    // Only the affected count is inspected; any error raised inside the procedure
                    // arrives as a SqlException instead.
                    intRowAffected = sqlCmmPooling.ExecuteNonQuery();

                    if (intRowAffected == 0)
                    {
                        blnResult = false;
                    }
                }
                finally
                {
                    sqlCnnPooling.Close();
                }
            }
            catch (SqlException sqlexcError)
            {
                blnResult = false;
                throw (sqlexcError);
            }
            catch (Exception excError)
            {
                blnResult = false;
                throw (excError);
            }

            return blnResult;
        }

        /// <summary>
        /// Deletes the rows matching vlngWFK through
        /// spDeleteByWFKForPortalPayAdditionDeductionByPortalRegistration. It returns false when
        /// nothing matched and rethrows every exception.
        /// </summary>
        public bool DeleteByWFKPortalRegistration(long vlngWFK)
        {
            bool blnResult = true;
            string strConnString = "";
            string strSQLStatement = "";
            int intRowAffected = 0;

            try
            {
                clsConnection objConnection = new clsConnection();

                blnResult = objConnection.GetConnectionString(ref strConnString);

                SqlConnection sqlCnnPooling = new SqlConnection(strConnString);
                SqlCommand sqlCmmPooling = new SqlCommand();
                sqlCmmPooling.CommandType = CommandType.StoredProcedure;

                strSQLStatement = "spDeleteByWFKForPortalPayAdditionDeductionByPortalRegistration";
                sqlCmmPooling.CommandText = strSQLStatement;
                sqlCmmPooling.Parameters.Add("@lngWFK", SqlDbType.BigInt).Value = vlngWFK;
                sqlCmmPooling.Connection = sqlCnnPooling;

                sqlCnnPooling.Open();
                try
                {
                    // ExecuteNonQuery reports how many rows the procedure removed for this key.
                    intRowAffected = sqlCmmPooling.ExecuteNonQuery();

                    if (intRowAffected == 0)
                    {
                        blnResult = false;
                    }
                }
                finally
                {
                    // Closes the connection before a failure reaches the catch blocks, so an
                    // exception does not keep it out of the pool.
                    sqlCnnPooling.Close();
                }
            }
            catch (SqlException sqlexcError)
            {
                blnResult = false;
                throw (sqlexcError);
            }
            catch (Exception excError)
            {
                blnResult = false;
                throw (excError);
            }

            // True only when GetConnectionString succeeded and at least one row was reported
            // deleted.
            return blnResult;
        }
        #endregion

    }
}
