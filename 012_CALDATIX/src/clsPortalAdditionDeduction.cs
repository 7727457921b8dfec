/*
 * Moves addition and deduction records that arrive through the portal view into the main
 * addition/deduction table, and reads rows from that portal view. Each read method hands the
 * caller's table to a data-access object and returns its boolean result, letting any exception
 * pass up. SavePortalAdditionDeduction opens one connection and transaction. It loads the existing
 * row when the portal row carries a positive key, or creates a new row otherwise, and copies the
 * portal values across with TransferPortalAdditionDeductionToAdditionDeduction.
 * clsAdditionDeduction.SaveRow then writes the row inside that transaction, and its result decides
 * commit or rollback. Messages for the caller collect in the list passed by reference.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using BELNETIX;
using System.Data.SqlClient;

namespace CALDATIX
{
    /// <summary>
    /// Holds no fields; every method creates the helper objects it needs, so one instance can serve
    /// any number of calls in any order.
    /// </summary>
    public class clsPortalAdditionDeduction
    {
        /// <summary>
		/// Returns a single row from vwPortalAdditionDeduction with the supplied PK
		/// </summary>
		/// <param name="vintPK">Primary Key</param>
		/// <param name="rdtPortalAdditionDeduction">returns row with the supplied PK</param>  	
        public bool GetPortalAdditionDeductionRow(int vintPK, ref dstxPortalAdditionDeduction.vwPortalAdditionDeductionDataTable rdtPortalAdditionDeduction)
		{
            // A false result can only come from SelectRow itself, because every exception is
            // rethrown before the method reaches its return.
            bool blnRtn = true;
            clsDALPortalAdditionDeduction clsDALPortalAdditionDeduction = new clsDALPortalAdditionDeduction();

			try
			{
                // The caller's table goes on by reference, so whatever SelectRow places in it is
                // what the caller reads afterwards.
                blnRtn = clsDALPortalAdditionDeduction.SelectRow(vintPK: vintPK, rdtPortalAdditionDeduction: ref rdtPortalAdditionDeduction);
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
        /// Returns all rows from vwPortalAdditionDeduction
        /// </summary>
        /// <param name="rdtPortalAdditionDeduction">returns the rows</param>  	
        public bool GetPortalAdditionDeductionRows(ref dstxPortalAdditionDeduction.vwPortalAdditionDeductionDataTable rdtPortalAdditionDeduction)
        {
            bool blnRtn = true;
            clsDALPortalAdditionDeduction clsDALPortalAdditionDeduction = new clsDALPortalAdditionDeduction();

            try
            {
                // Same pattern as the single-row read: the table is passed through by reference
                // and SelectRows' result is returned unchanged.
                blnRtn = clsDALPortalAdditionDeduction.SelectRows(ref rdtPortalAdditionDeduction);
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
        /// Transfers the data from the portal data set row to the AdditionDeduction data set row.
        /// </summary>
        /// <param name="rdrAdditionDeductionPortal">Portal AdditionDeduction dataset row</param>
        /// <param name="rdrAdditionDeduction">AdditionDeduction dataset row</param>
        public bool TransferPortalAdditionDeductionToAdditionDeduction(ref dstxPortalAdditionDeduction.vwPortalAdditionDeductionRow rdrAdditionDeductionPortal, ref dstAdditionDeduction.tblAdditionDeductionRow rdrAdditionDeduction)
        {
            // Returns true unless an exception escapes, and any exception is rethrown rather than
            // reported through the return value.
            bool blnRtn = true;  // This is a flag that dataset calls are successful.
            try
            {
                // Each assignment maps a database null to a neutral value: 0 for numbers and keys,
                // an empty string for text, false for flags. For example, a null dblMultiplier is
                // stored as 0, while 1.5 is copied as 1.5. The IsNull check must come first
                // because a typed-dataset property throws when its column holds a null.
                rdrAdditionDeduction.lngFKCompany = rdrAdditionDeductionPortal.IsNull("lngFKCompany") ? 0 : rdrAdditionDeductionPortal.lngFKCompany;
                rdrAdditionDeduction.strDescription = rdrAdditionDeductionPortal.IsNull("strDescription") ? "" : rdrAdditionDeductionPortal.strDescription;
                rdrAdditionDeduction.strShortDesc = rdrAdditionDeductionPortal.IsNull("strShortDesc") ? "" : rdrAdditionDeductionPortal.strShortDesc;
                rdrAdditionDeduction.blnAddition = rdrAdditionDeductionPortal.IsNull("blnAddition") ? false : rdrAdditionDeductionPortal.blnAddition;
                rdrAdditionDeduction.blnTax = rdrAdditionDeductionPortal.IsNull("blnTax") ? false : rdrAdditionDeductionPortal.blnTax;
                rdrAdditionDeduction.blnNIC = rdrAdditionDeductionPortal.IsNull("blnNIC") ? false : rdrAdditionDeductionPortal.blnNIC;
                rdrAdditionDeduction.blnPension = rdrAdditionDeductionPortal.IsNull("blnPension") ? false : rdrAdditionDeductionPortal.blnPension;
                rdrAdditionDeduction.blnHoliday = rdrAdditionDeductionPortal.IsNull("blnHoliday") ? false : rdrAdditionDeductionPortal.blnHoliday;
                rdrAdditionDeduction.blnGrossUp = rdrAdditionDeductionPortal.IsNull("blnGrossUp") ? false : rdrAdditionDeductionPortal.blnGrossUp;
                rdrAdditionDeduction.dblMultiplier = rdrAdditionDeductionPortal.IsNull("dblMultiplier") ? 0 : rdrAdditionDeductionPortal.dblMultiplier;
                rdrAdditionDeduction.dblOptionalRate = rdrAdditionDeductionPortal.IsNull("dblOptionalRate") ? 0 : rdrAdditionDeductionPortal.dblOptionalRate;
                rdrAdditionDeduction.blnReducingBalance = rdrAdditionDeductionPortal.IsNull("blnReducingBalance") ? false : rdrAdditionDeductionPortal.blnReducingBalance;
                rdrAdditionDeduction.blnCarryForwardDeficit = rdrAdditionDeductionPortal.IsNull("blnCarryForwardDeficit") ? false : rdrAdditionDeductionPortal.blnCarryForwardDeficit;
                rdrAdditionDeduction.lngPayslipPriority = rdrAdditionDeductionPortal.IsNull("lngPayslipPriority") ? 0 : rdrAdditionDeductionPortal.lngPayslipPriority;
                rdrAdditionDeduction.blnBACSDeduction = rdrAdditionDeductionPortal.IsNull("blnBACSDeduction") ? false : rdrAdditionDeductionPortal.blnBACSDeduction;
                rdrAdditionDeduction.blnHolidayCredits = rdrAdditionDeductionPortal.IsNull("blnHolidayCredits") ? false : rdrAdditionDeductionPortal.blnHolidayCredits;
                rdrAdditionDeduction.blnHolidayPay = rdrAdditionDeductionPortal.IsNull("blnHolidayPay") ? false : rdrAdditionDeductionPortal.blnHolidayPay;
                rdrAdditionDeduction.blnCISDedn = rdrAdditionDeductionPortal.IsNull("blnCISDedn") ? false : rdrAdditionDeductionPortal.blnCISDedn;
                rdrAdditionDeduction.lngFKDepartment = rdrAdditionDeductionPortal.IsNull("lngFKDepartment") ? 0 : rdrAdditionDeductionPortal.lngFKDepartment;
                rdrAdditionDeduction.blnUmbrellaExp = rdrAdditionDeductionPortal.IsNull("blnUmbrellaExp") ? false : rdrAdditionDeductionPortal.blnUmbrellaExp;
                rdrAdditionDeduction.blnVar = rdrAdditionDeductionPortal.IsNull("blnVar") ? false : rdrAdditionDeductionPortal.blnVar;
                rdrAdditionDeduction.blnAttachableEarnings = rdrAdditionDeductionPortal.IsNull("blnAttachableEarnings") ? false : rdrAdditionDeductionPortal.blnAttachableEarnings;
                rdrAdditionDeduction.blnQualifyingEarnings = rdrAdditionDeductionPortal.IsNull("blnQualifyingEarnings") ? false : rdrAdditionDeductionPortal.blnQualifyingEarnings;
                rdrAdditionDeduction.blnSalaryExchange = rdrAdditionDeductionPortal.IsNull("blnSalaryExchange") ? false : rdrAdditionDeductionPortal.blnSalaryExchange;
                // The portal-side key and the row status are copied as well; the key is what the
                // mismatch check in SavePortalAdditionDeduction compares on later saves. The
                // target's own primary key is never assigned here, so an existing row keeps its
                // key.
                rdrAdditionDeduction.lngWPKAdditionDeduction = rdrAdditionDeductionPortal.IsNull("lngWPKAdditionDeduction") ? 0 : rdrAdditionDeductionPortal.lngWPKAdditionDeduction;
                rdrAdditionDeduction.lngenmPortalRowStatus = rdrAdditionDeductionPortal.IsNull("lngenmPortalRowStatus") ? 0 : rdrAdditionDeductionPortal.lngenmPortalRowStatus;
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
        /// Saves one portal row into the addition/deduction table in its own transaction. Returns
        /// true only when SaveRow succeeds and the transaction is committed. Validation problems
        /// come back as messages in rlsBLLMessage, while database and other exceptions are rolled
        /// back and rethrown.
        /// </summary>
        public bool SavePortalAdditionDeduction(dstxPortalAdditionDeduction.vwPortalAdditionDeductionRow vdrPortalAdditionDeduction, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;  // This is a flag that dataset calls are successful.

            // DataAccessLayer Classes
            clsDALAdditionDeduction clsDALAdditionDeduction = new clsDALAdditionDeduction();

            // BusinessLayer Class
            clsAdditionDeduction clsAdditionDeduction = new clsAdditionDeduction();

            // Connection Class
            clsConnection clsConnection = new clsConnection();

            // Working table: GetAdditionDeductionRow fills it for an update, and for an insert it
            // only serves to create a typed row with the right schema.
            dstAdditionDeduction.tblAdditionDeductionDataTable dtbAdditionDeduction = new dstAdditionDeduction.tblAdditionDeductionDataTable();
            dstAdditionDeduction.tblAdditionDeductionRow drwAdditionDeduction;


            // Database Connection info
            string strConnection = "";
            // Both start as null so the catch and finally blocks can tell whether a transaction
            // and a connection were ever created.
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
                // The same transaction is handed to SaveRow below, so everything SaveRow writes
                // for this call either commits or rolls back together.
                sqlTransaction = conSqlConnection.BeginTransaction();
                cmdSqlCommand.Transaction = sqlTransaction;

                // Create a new or update accessed AdditionDeduction
                if (vdrPortalAdditionDeduction.lngPKAdditionDeduction > 0)
                {
                    // A positive portal key means the record already exists, so it is loaded and
                    // its first row is used. If no row comes back, Rows[0] throws, and the catch
                    // block rolls back and rethrows.
                    clsAdditionDeduction.GetAdditionDeductionRow(vdrPortalAdditionDeduction.lngPKAdditionDeduction, ref dtbAdditionDeduction);
                    drwAdditionDeduction = (dstAdditionDeduction.tblAdditionDeductionRow)dtbAdditionDeduction.Rows[0];
                    // The stored portal key must equal the incoming one unless the stored key is
                    // still 0. For example, stored 7 against incoming 9 is refused with a critical
                    // message. Stored 0 against incoming 9 is accepted, and the transfer then
                    // writes 9 into the row.
                    if(drwAdditionDeduction.lngWPKAdditionDeduction != vdrPortalAdditionDeduction.lngWPKAdditionDeduction && drwAdditionDeduction.lngWPKAdditionDeduction > 0)
                    {
                        rlsBLLMessage.Add(new clsBLLMessage("Error: The Portal AdditionDeduction Keys do not match. ", clsEnum.enmMessageType.Critical));
                        // With blnRtn false the save block below is skipped, so SaveRow is never
                        // called and nothing from this call is committed.
                        blnRtn = false;  
                    }
                    else
                    {
                        blnRtn = TransferPortalAdditionDeductionToAdditionDeduction(ref vdrPortalAdditionDeduction, ref drwAdditionDeduction);                      
                    }

                }
                else
                {
                    blnInsert = true;
                    // NewRow creates a detached row with the table's columns; it is not added to
                    // the table here and goes to SaveRow directly.
                    drwAdditionDeduction = (dstAdditionDeduction.tblAdditionDeductionRow)dtbAdditionDeduction.NewRow();
                    // Defaults are applied before the transfer, so any value coming from the
                    // portal row takes precedence over them.
                    SetDefaultsForNewAdditionDeduction(ref drwAdditionDeduction);
                    blnRtn = TransferPortalAdditionDeductionToAdditionDeduction(ref vdrPortalAdditionDeduction, ref drwAdditionDeduction);
                }

                if (blnRtn)
                {
                    // SaveRow receives the open connection and transaction by reference, so its
                    // writes join this transaction. It appends its messages to the caller's list
                    // and also gets intMessageNumber by reference.
                    if (clsAdditionDeduction.SaveRow(drwAdditionDeduction, ref intMessageNumber, ref rlsBLLMessage, ref conSqlConnection, ref sqlTransaction))
                    {
                        sqlTransaction.Commit();
                        blnRtn = true;
                    }
                    else
                    {
                        // A false result from SaveRow undoes whatever was written in this
                        // transaction, and the method returns false.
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
                // The transaction stays null if the failure came before BeginTransaction, for
                // example while opening the connection; in that case there is nothing to roll
                // back.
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
                // Runs on every path, after a normal Close as well as after a rethrow, so the
                // connection is always released.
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
        /// <param name="rdrAdditionDeduction">AdditionDeduction dataset row</param>
        public bool SetDefaultsForNewAdditionDeduction(ref dstAdditionDeduction.tblAdditionDeductionRow rdrAdditionDeduction)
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
        /// The company's additions and deductions waiting for upload to the portal; true when there are any.
        /// </summary>
        public bool GetPortalAdditionDeductionRowsPendingUploadByCompany(int vlngFKCompany, ref dstxPortalAdditionDeduction.vwPortalAdditionDeductionDataTable rdtPortalAdditionDeduction)
        {
            // The result comes straight from the data-access call, and both kinds of exception are
            // rethrown to the caller.
            bool blnRtn = true;
            clsDALPortalAdditionDeduction objDAL = new clsDALPortalAdditionDeduction();
            try
            {
                blnRtn = objDAL.SelectRowsPendingUploadByCompany(vlngFKCompany, ref rdtPortalAdditionDeduction);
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
