/*
 * Copies employee pension fund records from the portal view into the employee pension fund table,
 * and reads rows from that portal view. SavePortalEmployeePensionFund opens a connection and
 * transaction. It loads the existing row when the portal row has a positive key, or starts a new
 * row otherwise, and fills it through TransferPortalEmployeePensionFundToEmployeePensionFund.
 * Whether the transaction commits or rolls back follows clsEmployeePensionFund.SaveRow's result.
 * The read methods pass the caller's table by reference to a data-access object and return its
 * result, letting any exception pass up.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using BELNETIX;
using System.Data.SqlClient;

namespace CALDATIX
{
    /// <summary>
    /// Holds no fields; each method builds its own helper objects, so calls do not depend on one
    /// another or on their order.
    /// </summary>
    public class clsPortalEmployeePensionFund
    {
        /// <summary>
        /// Transfers the data from the portal data set row to the EmployeePensionFund data set row.
        /// </summary>
        /// <param name="rdrEmployeePensionFundPortal">Portal EmployeePensionFund dataset row</param>
        /// <param name="rdrEmployeePensionFund">EmployeePensionFund dataset row</param>
        public bool TransferPortalEmployeePensionFundToEmployeePensionFund(ref dstxPortalEmployeePensionFund.vwPortalEmployeePensionFundRow rdrEmployeePensionFundPortal, ref dstEmployeePensionFund.tblEmployeePensionFundRow rdrEmployeePensionFund)
        {
            // True unless an exception escapes, and every exception is rethrown, so a caller never
            // sees false from this method.
            bool blnRtn = true;  // This is a flag that dataset calls are successful.
            try
            {
                // Each column maps a database null to a neutral value: 0 for keys and amounts, an
                // empty string for text, false for flags. For example, a null dblEePercent becomes
                // 0, while 5 is copied as 5. IsNull must be tested first because the typed
                // property throws when its column holds a null.
                rdrEmployeePensionFund.lngFKEmployee = rdrEmployeePensionFundPortal.IsNull("lngFKEmployee") ? 0 : rdrEmployeePensionFundPortal.lngFKEmployee;
                rdrEmployeePensionFund.lngFKPensionFund = rdrEmployeePensionFundPortal.IsNull("lngFKPensionFund") ? 0 : rdrEmployeePensionFundPortal.lngFKPensionFund;
                rdrEmployeePensionFund.lngFKLUPensionSchemeType = rdrEmployeePensionFundPortal.IsNull("lngFKLUPensionSchemeType") ? 0 : rdrEmployeePensionFundPortal.lngFKLUPensionSchemeType;
                rdrEmployeePensionFund.strEmployeeSchemeRef = rdrEmployeePensionFundPortal.IsNull("strEmployeeSchemeRef") ? "" : rdrEmployeePensionFundPortal.strEmployeeSchemeRef;
                rdrEmployeePensionFund.dblMPEE = rdrEmployeePensionFundPortal.IsNull("dblMPEE") ? 0 : rdrEmployeePensionFundPortal.dblMPEE;
                rdrEmployeePensionFund.dblMPER = rdrEmployeePensionFundPortal.IsNull("dblMPER") ? 0 : rdrEmployeePensionFundPortal.dblMPER;
                rdrEmployeePensionFund.blnMainPension = rdrEmployeePensionFundPortal.IsNull("blnMainPension") ? false : rdrEmployeePensionFundPortal.blnMainPension;
                rdrEmployeePensionFund.blnEmployeePercentage = rdrEmployeePensionFundPortal.IsNull("blnEmployeePercentage") ? false : rdrEmployeePensionFundPortal.blnEmployeePercentage;
                rdrEmployeePensionFund.blnEmployerPercentage = rdrEmployeePensionFundPortal.IsNull("blnEmployerPercentage") ? false : rdrEmployeePensionFundPortal.blnEmployerPercentage;
                rdrEmployeePensionFund.dblEePercent = rdrEmployeePensionFundPortal.IsNull("dblEePercent") ? 0 : rdrEmployeePensionFundPortal.dblEePercent;
                rdrEmployeePensionFund.dblErPercent = rdrEmployeePensionFundPortal.IsNull("dblErPercent") ? 0 : rdrEmployeePensionFundPortal.dblErPercent;
                rdrEmployeePensionFund.blnLimits = rdrEmployeePensionFundPortal.IsNull("blnLimits") ? false : rdrEmployeePensionFundPortal.blnLimits;
                rdrEmployeePensionFund.blnEmployerPaysEeNIRebate = rdrEmployeePensionFundPortal.IsNull("blnEmployerPaysEeNIRebate") ? false : rdrEmployeePensionFundPortal.blnEmployerPaysEeNIRebate;
                rdrEmployeePensionFund.lngPenNo = rdrEmployeePensionFundPortal.IsNull("lngPenNo") ? 0 : rdrEmployeePensionFundPortal.lngPenNo;
                rdrEmployeePensionFund.blnOptedOut = rdrEmployeePensionFundPortal.IsNull("blnOptedOut") ? false : rdrEmployeePensionFundPortal.blnOptedOut;
                rdrEmployeePensionFund.blnAEPension = rdrEmployeePensionFundPortal.IsNull("blnAEPension") ? false : rdrEmployeePensionFundPortal.blnAEPension;
                // Unlike the other columns, a null end date takes the shared default date value
                // from clsDefaultColumnValues rather than a literal.
                rdrEmployeePensionFund.dtmPensionEndDate = rdrEmployeePensionFundPortal.IsNull("dtmPensionEndDate") ? clsDefaultColumnValues.dtm_DEFAULT_VALUE : rdrEmployeePensionFundPortal.dtmPensionEndDate;
                rdrEmployeePensionFund.blnEeAVCPercentage = rdrEmployeePensionFundPortal.IsNull("blnEeAVCPercentage") ? false : rdrEmployeePensionFundPortal.blnEeAVCPercentage;
                rdrEmployeePensionFund.dblEmpAVCValue = rdrEmployeePensionFundPortal.IsNull("dblEmpAVCValue") ? 0 : rdrEmployeePensionFundPortal.dblEmpAVCValue;
                rdrEmployeePensionFund.dblEEPerAVCValue = rdrEmployeePensionFundPortal.IsNull("dblEEPerAVCValue") ? 0 : rdrEmployeePensionFundPortal.dblEEPerAVCValue;
                rdrEmployeePensionFund.blnDBTransitionalPeriod = rdrEmployeePensionFundPortal.IsNull("blnDBTransitionalPeriod") ? false : rdrEmployeePensionFundPortal.blnDBTransitionalPeriod;
                rdrEmployeePensionFund.blnSalaryExchange = rdrEmployeePensionFundPortal.IsNull("blnSalaryExchange") ? false : rdrEmployeePensionFundPortal.blnSalaryExchange;
                rdrEmployeePensionFund.dblErNICReinvestment = rdrEmployeePensionFundPortal.IsNull("dblErNICReinvestment") ? 0 : rdrEmployeePensionFundPortal.dblErNICReinvestment;
                rdrEmployeePensionFund.lngOptIn = rdrEmployeePensionFundPortal.IsNull("lngOptIn") ? 0 : rdrEmployeePensionFundPortal.lngOptIn;
                rdrEmployeePensionFund.lngFKAEGroup = rdrEmployeePensionFundPortal.IsNull("lngFKAEGroup") ? 0 : rdrEmployeePensionFundPortal.lngFKAEGroup;
                rdrEmployeePensionFund.lngFKPaymentSource = rdrEmployeePensionFundPortal.IsNull("lngFKPaymentSource") ? 0 : rdrEmployeePensionFundPortal.lngFKPaymentSource;
                // The portal-side key and row status are copied too, but the target's own primary
                // key is not, so an existing row keeps its identity.
                rdrEmployeePensionFund.lngWPKEmployeePensionFund = rdrEmployeePensionFundPortal.IsNull("lngWPKEmployeePensionFund") ? 0 : rdrEmployeePensionFundPortal.lngWPKEmployeePensionFund;
                rdrEmployeePensionFund.lngenmPortalRowStatus = rdrEmployeePensionFundPortal.IsNull("lngenmPortalRowStatus") ? 0 : rdrEmployeePensionFundPortal.lngenmPortalRowStatus;
            }
            catch (SqlException)
            {
                blnRtn = false;
                throw;
            }
            catch (Exception)
            {
                blnRtn = false;
                throw;
            }

            //Return value
            return blnRtn;
        }

        /// <summary>
        /// Saves one portal pension fund row in its own transaction and returns true only when
        /// SaveRow succeeds and the commit has run. Messages are appended to rlsBLLMessage, and
        /// exceptions are rolled back and rethrown.
        /// </summary>
        public bool SavePortalEmployeePensionFund(dstxPortalEmployeePensionFund.vwPortalEmployeePensionFundRow vdrPortalEmployeePensionFund, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;  // This is a flag that dataset calls are successful.

            // DataAccessLayer Classes
            clsDALEmployeePensionFund clsDALEmployeePensionFund = new clsDALEmployeePensionFund();

            // BusinessLayer Class
            clsEmployeePensionFund clsEmployeePensionFund = new clsEmployeePensionFund();

            // Connection Class
            clsConnection clsConnection = new clsConnection();

            // Working table: GetEmployeePensionFundRow fills it on an update, and on an insert it
            // only supplies a new typed row.
            dstEmployeePensionFund.tblEmployeePensionFundDataTable dtbEmployeePensionFund = new dstEmployeePensionFund.tblEmployeePensionFundDataTable();
            dstEmployeePensionFund.tblEmployeePensionFundRow drwEmployeePensionFund;


            // Database Connection info
            string strConnection = "";
            // Null until created, so the catch and finally blocks know whether there is a
            // transaction to roll back or a connection to release.
            SqlTransaction sqlTransaction = null;
            System.Data.SqlClient.SqlConnection conSqlConnection = null;

            // Message identifiers
            int intMessageNumber = 0;
            bool blnInsert = false;

            try
            {
                // Create the Data Base Connection
                clsConnection.GetConnectionString(ref strConnection);
                conSqlConnection = new System.Data.SqlClient.SqlConnection(strConnection);
                SqlCommand cmdSqlCommand = conSqlConnection.CreateCommand();
                conSqlConnection.Open();
                // SaveRow gets this transaction below, which ties all of its writes for this call
                // to the single Commit or Rollback that follows.
                sqlTransaction = conSqlConnection.BeginTransaction();
                cmdSqlCommand.Transaction = sqlTransaction;

                // Create a new or update accessed EmployeePensionFund
                if (vdrPortalEmployeePensionFund.lngPKEmployeePensionFund > 0)
                {
                    // A positive key loads the stored record and uses its first row. The portal
                    // values then overwrite it directly, with no comparison of portal keys. If no
                    // row is found, Rows[0] throws and the catch block rolls back and rethrows.
                    clsEmployeePensionFund.GetEmployeePensionFundRow(vdrPortalEmployeePensionFund.lngPKEmployeePensionFund, ref dtbEmployeePensionFund);
                    drwEmployeePensionFund = (dstEmployeePensionFund.tblEmployeePensionFundRow)dtbEmployeePensionFund.Rows[0];
                    blnRtn = TransferPortalEmployeePensionFundToEmployeePensionFund(ref vdrPortalEmployeePensionFund, ref drwEmployeePensionFund);
                }
                else
                {
                    blnInsert = true;
                    // A detached row with the table's schema; it is handed to SaveRow without
                    // being added to the table here.
                    drwEmployeePensionFund = (dstEmployeePensionFund.tblEmployeePensionFundRow)dtbEmployeePensionFund.NewRow();
                    // Defaults are set before the transfer so that the portal values replace them.
                    SetDefaultsForNewEmployeePensionFund(ref drwEmployeePensionFund);
                    blnRtn = TransferPortalEmployeePensionFundToEmployeePensionFund(ref vdrPortalEmployeePensionFund, ref drwEmployeePensionFund);
                }

                if (blnRtn)
                {
                    // The open connection and transaction go to SaveRow by reference so its writes
                    // take part in this transaction, and its messages are appended to the caller's
                    // list.
                    if (clsEmployeePensionFund.SaveRow(drwEmployeePensionFund, ref intMessageNumber, ref rlsBLLMessage, ref conSqlConnection, ref sqlTransaction))
                    {
                        sqlTransaction.Commit();
                        blnRtn = true;
                    }
                    else
                    {
                        // SaveRow reported failure, so everything written in this transaction is
                        // undone and false is returned.
                        sqlTransaction.Rollback();
                        blnRtn = false;
                    }
                }

                // Reached only when nothing threw. On an exception the connection is disposed in
                // the finally block.
                conSqlConnection.Close();
            }
            catch (SqlException)
            {
                // The transaction is null when the failure happened before BeginTransaction, for
                // example while opening the connection, and then there is nothing to roll back.
                if (sqlTransaction != null)
                {
                    sqlTransaction.Rollback();
                }
                blnRtn = false;
                throw;
            }
            catch (Exception)
            {
                if (sqlTransaction != null)
                {
                    sqlTransaction.Rollback();
                }
                blnRtn = false;
                throw;
            }
            finally
            {
                // Runs after the normal Close and after a rethrow alike, so the connection is
                // released on every exit.
                if (conSqlConnection != null)
                {
                    conSqlConnection.Dispose();
                }
            }

            return blnRtn;
        }

        /// <summary>
        /// This is used to set the default values for a new record.
        /// </summary>
        /// <param name="rdrEmployeePensionFund">EmployeePensionFund dataset row</param>
        public bool SetDefaultsForNewEmployeePensionFund(ref dstEmployeePensionFund.tblEmployeePensionFundRow rdrEmployeePensionFund)
        {
            bool blnRtn = true;

            try
            {
            }
            catch (SqlException ex)
            {
                throw ex;
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return blnRtn;
        }

        /// <summary>
        /// Returns a single row from vwPortalEmployeePensionFund with the supplied PK
        /// </summary>
        /// <param name="vintPK">Primary Key</param>
        /// <param name="rdtPortalEmployeePensionFund">returns row with the supplied PK</param>  	
        public bool GetPortalEmployeePensionFundRow(int vintPK, ref dstxPortalEmployeePensionFund.vwPortalEmployeePensionFundDataTable rdtPortalEmployeePensionFund)
        {
            // The returned flag is SelectRow's own result; exceptions are rethrown, so this method
            // never turns a failure into false by itself.
            bool blnRtn = true;
            clsDALPortalEmployeePensionFund clsDALPortalEmployeePensionFund = new clsDALPortalEmployeePensionFund();

            try
            {
                // Named arguments pass the key and the caller's table by reference, so the caller
                // reads whatever SelectRow leaves in that table.
                blnRtn = clsDALPortalEmployeePensionFund.SelectRow(vintPK: vintPK, rdtPortalEmployeePensionFund: ref rdtPortalEmployeePensionFund);
            }
            catch (SqlException)
            {
                blnRtn = false;
                throw;
            }
            catch (Exception)
            {
                blnRtn = false;
                throw;
            }
            return blnRtn;
        }

        /// <summary>
        /// Returns all rows from vwPortalEmployeePensionFund
        /// </summary>
        /// <param name="rdtPortalEmployeePensionFund">returns the rows</param>  	
        public bool GetPortalEmployeePensionFundRows(ref dstxPortalEmployeePensionFund.vwPortalEmployeePensionFundDataTable rdtPortalEmployeePensionFund)
        {
            bool blnRtn = true;
            clsDALPortalEmployeePensionFund clsDALPortalEmployeePensionFund = new clsDALPortalEmployeePensionFund();

            try
            {
                // The whole view is read through the same by-reference table, and SelectRows'
                // result is returned as is.
                blnRtn = clsDALPortalEmployeePensionFund.SelectRows(ref rdtPortalEmployeePensionFund);
            }
            catch (SqlException)
            {
                blnRtn = false;
                throw;
            }
            catch (Exception)
            {
                blnRtn = false;
                throw;
            }
            return blnRtn;
        }

        /// <summary>
        /// The employee's pension funds waiting for upload to the portal; true when there are any.
        /// </summary>
        public bool GetPortalEmployeePensionFundRowsPendingUploadByEmployee(int vlngFKEmployee, ref dstxPortalEmployeePensionFund.vwPortalEmployeePensionFundDataTable rdtPortalEmployeePensionFund)
        {
            // The flag is whatever SelectRowsPendingUploadByEmployee returns, and both kinds of
            // exception are rethrown to the caller.
            bool blnRtn = true;
            clsDALPortalEmployeePensionFund objDAL = new clsDALPortalEmployeePensionFund();
            try
            {
                blnRtn = objDAL.SelectRowsPendingUploadByEmployee(vlngFKEmployee, ref rdtPortalEmployeePensionFund);
            }
            catch (SqlException exception)
            {
                blnRtn = false;
                throw exception;
            }
            catch (Exception exception)
            {
                blnRtn = false;
                throw exception;
            }
            return blnRtn;
        }
    }
}
