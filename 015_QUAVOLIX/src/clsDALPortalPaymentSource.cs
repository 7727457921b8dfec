/*
 * Reads rows into typed DataTables supplied by the caller through stored procedures. The first two
 * methods read pension fund view rows, by key or in full, and the third reads payment-source rows
 * pending upload for one company. Each method gets a connection string from clsConnection, opens
 * its own SqlConnection, runs one stored procedure and loads the reader into the ref table. It
 * returns false when the connection-string lookup reports false or the table holds no rows, and
 * rethrows any exception.
 */
using System;
using System.Data.SqlClient;
using BELNETIX;

namespace BELNETIX
{
    public class clsDALPortalPaymentSource
    {
        public bool SelectRow(int vintPK, ref dstxPortalPensionFund.vwPortalPensionFundDataTable rdtPortalPensionFund)
        {
            var blnSuccess = true;
            var strErrorMessage = "";
            var strConnection = "";

            try
            {
                var objClsConnection = new clsConnection();
                blnSuccess = objClsConnection.GetConnectionString(ref strConnection);

                var oleSQLConnection = new SqlConnection(strConnection);
                var oleSQLCommand = new SqlCommand { CommandType = System.Data.CommandType.StoredProcedure };
                strErrorMessage = "spxSelectPortalPensionFund";

                oleSQLCommand.CommandText = strErrorMessage;
                oleSQLCommand.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;
                oleSQLCommand.Connection = oleSQLConnection;

                oleSQLConnection.Open();
                // Load appends to rows already in the table, so the count below includes them.
                rdtPortalPensionFund.Load(oleSQLCommand.ExecuteReader());

                if (rdtPortalPensionFund.Rows.Count == 0)
                {
                    blnSuccess = false;
                }

                oleSQLConnection.Close();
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
        /// Loads all pension fund rows with no parameter; an empty result gives false.
        /// </summary>
        public bool SelectRows(ref dstxPortalPensionFund.vwPortalPensionFundDataTable rdtPortalPensionFund)
        {
            var blnSuccess = true;
            var strErrorMessage = "";
            var strConnection = "";

            try
            {
                var objClsConnection = new clsConnection();
                blnSuccess = objClsConnection.GetConnectionString(ref strConnection);

                var oleSQLConnection = new SqlConnection(strConnection);
                var oleSQLCommand = new SqlCommand { CommandType = System.Data.CommandType.StoredProcedure };
                strErrorMessage = "spxSelectPortalPensionFundAll";

                oleSQLCommand.CommandText = strErrorMessage;
                oleSQLCommand.Connection = oleSQLConnection;

                oleSQLConnection.Open();
                rdtPortalPensionFund.Load(oleSQLCommand.ExecuteReader());

                if (rdtPortalPensionFund.Rows.Count == 0)
                {
                    blnSuccess = false;
                }

                oleSQLConnection.Close();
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
        /// Unlike the two methods above, this one fills a payment-source view table, filtering by a
        /// company key.
        /// </summary>
        public bool SelectRowsPendingUploadByFKPortalCompany(int vlngFKCompany, ref dstxPortalPaymentSource.vwPortalPaymentSourceDataTable rdtPortalPaymentSource)
        {
            var blnSuccess = true;
            var strErrorMessage = "";
            var strConnection = "";

            try
            {
                var objClsConnection = new clsConnection();
                blnSuccess = objClsConnection.GetConnectionString(ref strConnection);

                var oleSQLConnection = new SqlConnection(strConnection);
                var oleSQLCommand = new SqlCommand { CommandType = System.Data.CommandType.StoredProcedure };
                strErrorMessage = "spxSelectPortalPaymentSourcePendingUploadByCompany";

                oleSQLCommand.CommandText = strErrorMessage;
                oleSQLCommand.Parameters.Add("@lngFKCompany", System.Data.SqlDbType.Int).Value = vlngFKCompany;
                oleSQLCommand.Connection = oleSQLConnection;

                oleSQLConnection.Open();
                rdtPortalPaymentSource.Load(oleSQLCommand.ExecuteReader());

                if (rdtPortalPaymentSource.Rows.Count == 0)
                {
                    // Example: a company with nothing pending returns false with an empty table,
                    // while a SQL error throws instead.
                    blnSuccess = false;
                }

                oleSQLConnection.Close();
            }
            catch (SqlException)
            {
                // throw; rethrows the caught exception with its stack trace, so callers see the
                // error rather than a false return.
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
