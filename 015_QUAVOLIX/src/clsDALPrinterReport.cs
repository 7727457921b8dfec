/*
 * Wraps the tblPrinterReport stored procedures that select, insert, update and delete rows, by
 * primary key, by either of two foreign keys, or over the whole table. A method without connection
 * arguments gets a connection string from clsConnection, opens its own SqlConnection, runs one
 * procedure and closes the connection. The InsertRow and UpdateRow overloads that take a
 * connection and a transaction run on the caller's open connection instead, so several writes can
 * commit or roll back together. Insert and update values are set by
 * clsDALPrinterReportParameter.SetParameter, while key-based calls add a single @lngPK or @lngFK.
 * Select, delete and update methods return false when nothing was read or affected, and all
 * methods rethrow exceptions.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using BELNETIX;



namespace BELNETIX
{
    public class clsDALPrinterReport
    {

        /// <summary>
        /// SelectRow:   Selects one row from the tblPrinterReport table
        /// 
        /// Last Revised: August 7, 2020
        /// </summary>
        public bool SelectRow(int vintPK, ref dstPrinterReport.tblPrinterReportDataTable rdtPrinterReport)
        {
            // The result starts as the return value of GetConnectionString and can only be lowered
            // afterwards, so true means that call succeeded and the table holds at least one row.
            bool blnSuccess = true;
            string strStoredProcedure = "";
            string strConn = "";
            try
            {
                clsConnection Conn = new clsConnection();
                blnSuccess = Conn.GetConnectionString(ref strConn);
                SqlConnection cnn = new SqlConnection(strConn);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strStoredProcedure = "spSelect1PrinterReport";
                cmd.CommandText = strStoredProcedure;
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cmd.Connection = cnn;
                cnn.Open();
                // Load adds to the rows already in the passed table, and merges by primary key
                // when one is defined, so pass an empty table to see only the row for this key.
                rdtPrinterReport.Load(cmd.ExecuteReader());

                // Rows already in the table before the call also count, so a table that was not
                // empty on entry gives true even if no row matches vintPK.
                if (rdtPrinterReport.Rows.Count == 0)
                {
                    blnSuccess = false;
                }

                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                // The exception leaves the method, so this false is never returned and callers see
                // failures only as exceptions.
                blnSuccess = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }

            return blnSuccess;
        }    // End  SelectRow



        /// <summary>
        /// SelectRows:   Selects all of the rows from the tblPrinterReport table
        /// 
        /// Last Revised: August 7, 2020
        /// </summary>
        public bool SelectRows(ref dstPrinterReport.tblPrinterReportDataTable rdtPrinterReport)
        {
            bool blnSuccess = true;
            string strStoredProcedure = "";
            string strConn = "";
            try
            {
                clsConnection Conn = new clsConnection();
                blnSuccess = Conn.GetConnectionString(ref strConn);
                SqlConnection cnn = new SqlConnection(strConn);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // No parameters are added, so the procedure's whole result is loaded; false means
                // the table was empty both before and after loading.
                strStoredProcedure = "spSelectAllPrinterReport";
                cmd.CommandText = strStoredProcedure;

                cmd.Connection = cnn;
                cnn.Open();
                rdtPrinterReport.Load(cmd.ExecuteReader());

                if (rdtPrinterReport.Rows.Count == 0)
                {
                    blnSuccess = false;
                }

                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }    // End SelectRows

        /// <summary>
        /// DeleteRow:   Deletes a row from the tblPrinterReport table
        /// 
        /// Last Revised: August 7, 2020
        /// </summary>
        public bool DeleteRow(int vintPK)
        {
            bool blnSuccess = true;
            string strStoredProcedure = "";
            string strConn = "";
            int intRowsAffected = 0;
            try
            {
                clsConnection Conn = new clsConnection();
                blnSuccess = Conn.GetConnectionString(ref strConn);
                SqlConnection cnn = new SqlConnection(strConn);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strStoredProcedure = "spDelete1PrinterReport";
                cmd.CommandText = strStoredProcedure;
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cmd.Connection = cnn;
                cnn.Open();
                // ExecuteNonQuery returns the number of rows the procedure reports as affected, or
                // -1 if the procedure turns off row counts with SET NOCOUNT ON; -1 passes the zero
                // check below and is treated as success.
                intRowsAffected = cmd.ExecuteNonQuery();

                // Zero means no row had the key vintPK, so deleting a missing key returns false
                // without raising an error.
                if (intRowsAffected == 0)
                {
                    blnSuccess = false;
                }

                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;

        }    // End  DeleteRow

        /// <summary>
        /// DeleteRows:   Deletes all of the rows from the tblPrinterReport table
        /// 
        /// Last Revised: August 7, 2020
        /// </summary>
        public bool DeleteRows()
        {
            bool blnSuccess = true;
            string strStoredProcedure = "";
            string strConn = "";
            int intRowsAffected = 0;
            try
            {
                clsConnection Conn = new clsConnection();
                blnSuccess = Conn.GetConnectionString(ref strConn);
                SqlConnection cnn = new SqlConnection(strConn);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strStoredProcedure = "spDeleteAllPrinterReport";
                cmd.CommandText = strStoredProcedure;
                cmd.Connection = cnn;
                cnn.Open();
                intRowsAffected = cmd.ExecuteNonQuery();

                // A table that is already empty gives zero affected rows, so this call then
                // returns false even though nothing failed.
                if (intRowsAffected == 0)
                {
                    blnSuccess = false;
                }

                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }    // End  DeleteRows

        /// <summary>
        /// InsertRow:   Inserts a row on the tblPrinterReport table, Also returns the PK inserted
        /// 
        /// Last Revised: August 7, 2020
        /// </summary>
        public bool InsertRow(dstPrinterReport.tblPrinterReportRow vdrPrinterReport, ref int rintPKRowJustInserted)
        {

            bool blnSuccess = true;
            string strStoredProcedure = "";
            string strConn = "";
            clsDALPrinterReportParameter dalParameter = new clsDALPrinterReportParameter();

            try
            {
                clsConnection Conn = new clsConnection();
                blnSuccess = Conn.GetConnectionString(ref strConn);
                SqlConnection cnn = new SqlConnection(strConn);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strStoredProcedure = "spInsertPrinterReport";
                cmd.CommandText = strStoredProcedure;
                // SetParameter receives the command by reference, together with the row and the
                // Insert operation, and the procedure's inputs come from that call; no other
                // parameters are added here.
                dalParameter.SetParameter(ref cmd, vdrPrinterReport, clsEnum.enmSQLOperation.Insert);
                cmd.Connection = cnn;
                cnn.Open();

                // ExecuteScalar returns the first column of the first row the procedure produces,
                // and that value must be an int. A null, or a value of another type such as
                // decimal, makes this cast throw, and rintPKRowJustInserted then keeps whatever
                // value the caller passed in.
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();

                // No row-count check follows, so the result is the return value of
                // GetConnectionString whenever the cast succeeds.
                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }

            return blnSuccess;
        }    // End InsertRow

        /// <summary>
        /// InsertRow:   Inserts a row within a transaction, on the tblPrinterReport table
        /// If error occurs the calling class must rollback the transaction
        /// Also returns the PK inserted
        /// 
        /// Last Revised: August 7, 2020
        /// </summary>
        public bool InsertRow(dstPrinterReport.tblPrinterReportRow vdrPrinterReport, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {

            bool blnSuccess = true;
            string strStoredProcedure = "";
            clsDALPrinterReportParameter dalParameter = new clsDALPrinterReportParameter();

            try
            {

                // This overload does not call clsConnection or Open. The command runs on rcnn
                // inside rtrn, so the caller must open rcnn and begin rtrn on it before the call,
                // then commit or roll back and close it afterwards.
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strStoredProcedure = "spInsertPrinterReport";
                cmd.CommandText = strStoredProcedure;
                dalParameter.SetParameter(ref cmd, vdrPrinterReport, clsEnum.enmSQLOperation.Insert);
                cmd.Connection = rcnn;
                // SqlClient requires that a command on a connection with a pending local
                // transaction carry that transaction; without this assignment ExecuteScalar throws
                // InvalidOperationException.
                cmd.Transaction = rtrn;

                // The result must be an int, as in the other overload; if the cast fails, the
                // exception escapes and rtrn stays open for the caller to handle.
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }

            return blnSuccess;
        }    // End InsertRow

        /// <summary>
        /// UpdateRow:   Updates a row on the tblPrinterReport table
        /// 
        /// Last Revised: August 7, 2020
        /// </summary>
        public bool UpdateRow(dstPrinterReport.tblPrinterReportRow vdrPrinterReport)
        {
            bool blnSuccess = true;
            string strStoredProcedure = "";
            string strConn = "";
            int intRowsAffected = 0;
            clsDALPrinterReportParameter dalParameter = new clsDALPrinterReportParameter();

            try
            {
                clsConnection Conn = new clsConnection();
                blnSuccess = Conn.GetConnectionString(ref strConn);
                SqlConnection cnn = new SqlConnection(strConn);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strStoredProcedure = "spUpdatePrinterReport";
                cmd.CommandText = strStoredProcedure;
                // This uses the same helper as InsertRow but passes the Update operation, so the
                // flag decides which parameters are added for spUpdatePrinterReport.
                dalParameter.SetParameter(ref cmd, vdrPrinterReport, clsEnum.enmSQLOperation.Update);
                cmd.Connection = cnn;
                cnn.Open();

                intRowsAffected = cmd.ExecuteNonQuery();

                // Zero affected rows means no row matched the key carried in the parameters, and
                // this is reported as false rather than as an error; -1 from a procedure that has
                // NOCOUNT turned on counts as success.
                if (intRowsAffected == 0)
                {
                    blnSuccess = false;
                }

                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }

            return blnSuccess;
        }    // End UpdateRow

        /// <summary>
        /// UpdateRow:   Updates a row within a transaction, on the tblPrinterReport table
        /// If error occurs the calling class must rollback the transaction
        /// 
        /// Last Revised: August 7, 2020
        /// </summary>
        public bool UpdateRow(dstPrinterReport.tblPrinterReportRow vdrPrinterReport, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Like the transactional InsertRow, this overload never opens, commits or closes
            // anything. A false return leaves rtrn pending, and the caller decides whether to
            // commit or roll back.
            bool blnSuccess = true;
            string strStoredProcedure = "";
            int intRowsAffected = 0;
            clsDALPrinterReportParameter dalParameter = new clsDALPrinterReportParameter();

            try
            {
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                strStoredProcedure = "spUpdatePrinterReport";
                cmd.CommandText = strStoredProcedure;
                dalParameter.SetParameter(ref cmd, vdrPrinterReport, clsEnum.enmSQLOperation.Update);
                cmd.Connection = rcnn;
                // This assignment is required because rcnn has a pending transaction; without it
                // ExecuteNonQuery throws.
                cmd.Transaction = rtrn;

                intRowsAffected = cmd.ExecuteNonQuery();

                if (intRowsAffected == 0)
                {
                    blnSuccess = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnSuccess = false;
                // The exception propagates with rtrn still open, and the caller is left to roll it
                // back.
                throw;
            }
            catch (System.Exception exc)
            {
                blnSuccess = false;
                throw;
            }

            return blnSuccess;
        }    // End UpdateRow

        /// <summary>
        /// SelectByFKPrinter:  Selects rows from the table tblPrinterReport by FKPrinter.
        /// 
        /// Last Revised: August 7, 2020
        /// </summary>
        public bool SelectByFKPrinter(int vintFK, ref dstPrinterReport.tblPrinterReportDataTable rdtPrinterReport)
        {
            bool blnSuccess = true;
            string strStoredProcedure = "";
            string strConn = "";
            try
            {
                clsConnection Conn = new clsConnection();
                blnSuccess = Conn.GetConnectionString(ref strConn);
                SqlConnection cnn = new SqlConnection(strConn);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // The key goes in as @lngFK, so rows are chosen by the printer foreign key rather
                // than the primary key; false means the table is still empty after loading.
                strStoredProcedure = "spSelectByFKForPrinterReportByPrinter";
                cmd.CommandText = strStoredProcedure;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                rdtPrinterReport.Load(cmd.ExecuteReader());

                if (rdtPrinterReport.Rows.Count == 0)
                {
                    blnSuccess = false;
                }

                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }    // End SelectByFKPrinter

        /// <summary>
        /// SelectByFKReport:  Selects rows from the table tblPrinterReport by FKReport.
        /// 
        /// Last Revised: August 7, 2020
        /// </summary>
        public bool SelectByFKReport(int vintFK, ref dstPrinterReport.tblPrinterReportDataTable rdtPrinterReport)
        {
            bool blnSuccess = true;
            string strStoredProcedure = "";
            string strConn = "";
            try
            {
                clsConnection Conn = new clsConnection();
                blnSuccess = Conn.GetConnectionString(ref strConn);
                SqlConnection cnn = new SqlConnection(strConn);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Same as SelectByFKPrinter except for the procedure name, which filters on the
                // report foreign key.
                strStoredProcedure = "spSelectByFKForPrinterReportByReport";
                cmd.CommandText = strStoredProcedure;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                rdtPrinterReport.Load(cmd.ExecuteReader());

                if (rdtPrinterReport.Rows.Count == 0)
                {
                    blnSuccess = false;
                }

                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }    // End SelectByFKReport

        /// <summary>
        /// DeleteByFKPrinter:   Deletes a row from the tblPrinterReport table
        /// 
        /// Last Revised: August 7, 2020
        /// </summary>
        public bool DeleteByFKPrinter(int vintFK)
        {
            bool blnSuccess = true;
            string strStoredProcedure = "";
            string strConn = "";
            int intRowsAffected = 0;
            try
            {
                clsConnection Conn = new clsConnection();
                blnSuccess = Conn.GetConnectionString(ref strConn);
                SqlConnection cnn = new SqlConnection(strConn);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // The key goes in as @lngFK. The count below is every row the procedure reports
                // deleting for it, and zero gives false.
                strStoredProcedure = "spDeleteByFKForPrinterReportByPrinter";
                cmd.CommandText = strStoredProcedure;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                intRowsAffected = cmd.ExecuteNonQuery();

                if (intRowsAffected == 0)
                {
                    blnSuccess = false;
                }

                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;

        }    // End  DeleteByFKPrinter

        /// <summary>
        /// DeleteByFKReport:   Deletes a row from the tblPrinterReport table
        /// 
        /// Last Revised: August 7, 2020
        /// </summary>
        public bool DeleteByFKReport(int vintFK)
        {
            bool blnSuccess = true;
            string strStoredProcedure = "";
            string strConn = "";
            int intRowsAffected = 0;
            try
            {
                clsConnection Conn = new clsConnection();
                blnSuccess = Conn.GetConnectionString(ref strConn);
                SqlConnection cnn = new SqlConnection(strConn);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                // Works like DeleteByFKPrinter but is keyed on the report foreign key; a key with
                // no rows returns false.
                strStoredProcedure = "spDeleteByFKForPrinterReportByReport";
                cmd.CommandText = strStoredProcedure;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;
                cnn.Open();
                intRowsAffected = cmd.ExecuteNonQuery();

                if (intRowsAffected == 0)
                {
                    blnSuccess = false;
                }

                cnn.Close();
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;

        }    // End  DeleteByFKReport

    }
}
