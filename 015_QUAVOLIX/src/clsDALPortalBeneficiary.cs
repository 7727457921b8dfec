/*
 * Reads portal beneficiary rows from SQL Server into a typed view table that the caller supplies,
 * using three stored procedures: one filtered by a single key, one with no filter, and one
 * returning rows pending upload. Each method gets a connection string from clsConnection, opens
 * its own connection, runs its procedure and loads the reader into the table passed by ref. The
 * Boolean result reports whether the table holds rows afterwards. No state is kept between calls,
 * so the methods can be called in any order.
 */
using System;
using BELNETIX;
using System.Data.SqlClient;
using System.Data;

namespace BELNETIX
{
    public class clsDALPortalBeneficiary
    {

        #region SelectRow

        /// <summary>
        /// Loads the beneficiary row whose key is vintPK. It returns true only when the
        /// connection-string lookup succeeded and the table holds at least one row afterwards, so
        /// false can mean either an empty result or a failed lookup.
        /// </summary>
        public Boolean SelectRow(int vintPK, ref dstxPortalBeneficiary.vwPortalBeneficiaryDataTable rdtPortalBeneficiary)
        {
            Boolean blnRetValue = true;
            String strSQL = "";
            String strConnectionString = "";
            SqlConnection cnMain;

            try
            {
                clsConnection objConnection = new clsConnection();

                // The lookup's Boolean is the starting result. The row check below can only lower
                // it to false and never raises it back to true.
                blnRetValue = objConnection.GetConnectionString(ref strConnectionString);
                cnMain = new SqlConnection(strConnectionString);

                SqlCommand cmdSQL = new SqlCommand();

                cmdSQL.CommandType = CommandType.StoredProcedure;
                strSQL = "spxSelectPortalBeneficiary";
                cmdSQL.CommandText = strSQL;


                // The key goes to the procedure as a 32-bit Int parameter named @lngPK, which
                // matches the int argument.
                cmdSQL.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                cmdSQL.Connection = cnMain;
                cnMain.Open();
                // DataTable.Load merges into any rows the table already holds, so a table passed
                // in already filled makes the row count below include those earlier rows.
                rdtPortalBeneficiary.Load(cmdSQL.ExecuteReader());

                // A zero count sets the result to false but is not an error, and the method still
                // returns normally.
                if (rdtPortalBeneficiary.Rows.Count == 0)
                {
                    //no records
                    blnRetValue = false;
                }

                cnMain.Close();

            }
            catch (SqlException sqlExp)
            {
                blnRetValue = false;
                // A bare throw rethrows the original exception with its stack trace, so on any
                // error the caller gets the exception rather than a false return.
                throw;
            }
            catch (Exception expErr)
            {
                blnRetValue = false;
                throw;
            }

            return blnRetValue;


        }


        #endregion

        #region SelectRows

        /// <summary>
        /// Loads every row the procedure returns, with no parameters. It returns true on the same
        /// terms as SelectRow: a successful lookup and a non-empty table.
        /// </summary>
        public Boolean SelectRows(ref dstxPortalBeneficiary.vwPortalBeneficiaryDataTable rdtPortalBeneficiary)
        {
            Boolean blnRetValue = true;
            String strSQL = "";
            String strConnectionString = "";
            SqlConnection cnMain;

            try
            {
                clsConnection objConnection = new clsConnection();

                blnRetValue = objConnection.GetConnectionString(ref strConnectionString);
                cnMain = new SqlConnection(strConnectionString);

                SqlCommand cmdSQL = new SqlCommand();

                cmdSQL.CommandType = CommandType.StoredProcedure;
                strSQL = "spxSelectPortalBeneficiaryAll";
                cmdSQL.CommandText = strSQL;

                cmdSQL.Connection = cnMain;
                cnMain.Open();
                rdtPortalBeneficiary.Load(cmdSQL.ExecuteReader());

                if (rdtPortalBeneficiary.Rows.Count == 0)
                {
                    //no records
                    blnRetValue = false;
                }

                cnMain.Close();

            }
            catch (SqlException sqlExp)
            {
                blnRetValue = false;
                throw;
            }
            catch (Exception expErr)
            {
                blnRetValue = false;
                throw;
            }

            return blnRetValue;


        }
        #endregion

        #region SelectRowsPendingUpload

        /// <summary>
        /// Loads the rows the procedure selects as pending upload. False means no such rows ended
        /// up in the table, or the connection-string lookup returned false.
        /// </summary>
        public Boolean SelectRowsPendingUpload( ref dstxPortalBeneficiary.vwPortalBeneficiaryDataTable rdtPortalBeneficiary)
        {
            Boolean blnRetValue = true;
            String strSQL = "";
            String strConnectionString = "";
            SqlConnection cnMain;

            try
            {
                clsConnection objConnection = new clsConnection();

                blnRetValue = objConnection.GetConnectionString(ref strConnectionString);
                cnMain = new SqlConnection(strConnectionString);

                SqlCommand cmdSQL = new SqlCommand();

                cmdSQL.CommandType = CommandType.StoredProcedure;
                strSQL = "spxSelectPortalBeneficiaryPendingUpload";
                cmdSQL.CommandText = strSQL;

                cmdSQL.Connection = cnMain;
                cnMain.Open();
                rdtPortalBeneficiary.Load(cmdSQL.ExecuteReader());

                if (rdtPortalBeneficiary.Rows.Count == 0)
                {
                    //no records
                    blnRetValue = false;
                }

                cnMain.Close();

            }
            catch (SqlException sqlExp)
            {
                blnRetValue = false;
                throw;
            }
            catch (Exception expErr)
            {
                blnRetValue = false;
                throw;
            }

            return blnRetValue;


        }


        #endregion




    }

}
