/*
 * Business-layer wrapper over clsDALNextInvoiceNumber. Each public method builds a new DAL object,
 * makes one DAL call and returns its bool, so nothing is shared between calls. Reads fill a
 * caller's typed DataTable passed by ref. Deletes go by primary key, by company foreign key, or
 * with no filter argument. Every write path, including both SaveRow overloads, first runs
 * clsNextInvoiceNumberValidate and returns false without writing if it fails. Overloads with rcnn
 * and rtrn pass them on, so the write runs on the caller's connection and transaction.
 */
using System;
using System.Collections.Generic;


using BELNETIX;
namespace CALDATIX
{
    /// <summary>
    /// No fields, so the methods are independent and may be called in any order.
    /// </summary>
    public class clsNextInvoiceNumber
    {
        /// <summary>
        /// Fills rdtNextInvoiceNumber with the row keyed by vintPK through the DAL SelectRow and
        /// returns the DAL's bool unchanged. A DAL exception is rethrown, never turned into false.
        /// </summary>
        public bool GetNextInvoiceNumberRow(int vintPK, ref dstNextInvoiceNumber.tblNextInvoiceNumberDataTable rdtNextInvoiceNumber)
        {
            // The initial true is never returned: the try always assigns the DAL result, and each
            // catch rethrows.
            bool blnOperationSucceededOrNoRowsFound = true;

            clsDALNextInvoiceNumber objDALNextInvoiceNumber = new clsDALNextInvoiceNumber();
            // SqlException is listed before Exception because C# rejects a general catch that
            // precedes a more specific one. Both blocks behave the same way and rethrow.
            try
            {
                blnOperationSucceededOrNoRowsFound = objDALNextInvoiceNumber.SelectRow(vintPK, ref rdtNextInvoiceNumber);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnOperationSucceededOrNoRowsFound = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnOperationSucceededOrNoRowsFound = false;
                throw ex;
            }
            return blnOperationSucceededOrNoRowsFound;
        }
        /// <summary>
        /// Loads whatever rows the DAL SelectRows returns into the caller's table. Because the
        /// DAL's bool passes straight through, the DAL decides how an empty result is reported.
        /// </summary>
        public bool GetNextInvoiceNumberRows(ref dstNextInvoiceNumber.tblNextInvoiceNumberDataTable rdtNextInvoiceNumber)
        {
            bool blnOperationSucceededOrNoRowsFound = true;

            clsDALNextInvoiceNumber objDALNextInvoiceNumber = new clsDALNextInvoiceNumber();
            try
            {
                blnOperationSucceededOrNoRowsFound = objDALNextInvoiceNumber.SelectRows(ref rdtNextInvoiceNumber);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnOperationSucceededOrNoRowsFound = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnOperationSucceededOrNoRowsFound = false;
                throw ex;
            }
            return blnOperationSucceededOrNoRowsFound;
        }
        /// <summary>
        /// Deletes the row keyed by vintPK through the DAL DeleteRow, with no validation or
        /// existence check in this layer.
        /// </summary>
        public bool DeleteNextInvoiceNumberRow(int vintPK)
        {
            bool blnOperationSucceededOrNoRowsFound = true;

            clsDALNextInvoiceNumber objDALNextInvoiceNumber = new clsDALNextInvoiceNumber();
            try
            {
                blnOperationSucceededOrNoRowsFound = objDALNextInvoiceNumber.DeleteRow(vintPK);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnOperationSucceededOrNoRowsFound = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnOperationSucceededOrNoRowsFound = false;
                throw ex;
            }
            return blnOperationSucceededOrNoRowsFound;
        }
        /// <summary>
        /// The DAL DeleteRows takes no argument, so which rows are removed is set entirely by the
        /// DAL.
        /// </summary>
        public bool DeleteNextInvoiceNumberRows()
        {
            bool blnOperationSucceededOrNoRowsFound = true;

            clsDALNextInvoiceNumber objDALNextInvoiceNumber = new clsDALNextInvoiceNumber();
            try
            {
                blnOperationSucceededOrNoRowsFound = objDALNextInvoiceNumber.DeleteRows();
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnOperationSucceededOrNoRowsFound = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnOperationSucceededOrNoRowsFound = false;
                throw ex;
            }
            return blnOperationSucceededOrNoRowsFound;
        }
        /// <summary>
        /// Validate-then-insert. A false from ValidateNextInvoiceNumber skips the DAL, returns
        /// false and leaves rintPKRowJustInserted as the caller set it, with the validator's
        /// messages in rlsBLLMessage. On success the DAL InsertRow gets rintPKRowJustInserted by
        /// ref.
        /// </summary>
        public bool InsertRow(dstNextInvoiceNumber.tblNextInvoiceNumberRow vdrNextInvoiceNumber, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnOperationSucceeded = true;

            clsDALNextInvoiceNumber objDALNextInvoiceNumber = new clsDALNextInvoiceNumber();

            clsNextInvoiceNumberValidate objNextInvoiceNumberValidate = new clsNextInvoiceNumberValidate();
            try
            {
                // The validator is called inside the try, so its exceptions reach the caller
                // through the same rethrow as DAL errors.
                if (objNextInvoiceNumberValidate.ValidateNextInvoiceNumber(vdrNextInvoiceNumber, ref rlsBLLMessage))
                    blnOperationSucceeded = objDALNextInvoiceNumber.InsertRow(vdrNextInvoiceNumber, ref rintPKRowJustInserted);
                else
                    blnOperationSucceeded = false;
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnOperationSucceeded = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnOperationSucceeded = false;
                throw ex;
            }
            return blnOperationSucceeded;
        }
        /// <summary>
        /// Transactional insert behind the same validation gate, with rcnn and rtrn forwarded
        /// untouched. The method never opens or disposes them, and on a validation failure the
        /// transaction is left exactly as it was.
        /// </summary>
        public bool InsertRow(dstNextInvoiceNumber.tblNextInvoiceNumberRow vdrNextInvoiceNumber, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnOperationSucceeded = true;

            clsDALNextInvoiceNumber objDALNextInvoiceNumber = new clsDALNextInvoiceNumber();

            clsNextInvoiceNumberValidate objNextInvoiceNumberValidate = new clsNextInvoiceNumberValidate();

            try
            {
                if (objNextInvoiceNumberValidate.ValidateNextInvoiceNumber(vdrNextInvoiceNumber, ref rlsBLLMessage))
                    blnOperationSucceeded = objDALNextInvoiceNumber.InsertRow(vdrNextInvoiceNumber, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                else
                    blnOperationSucceeded = false;
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnOperationSucceeded = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnOperationSucceeded = false;
                throw ex;
            }
            return blnOperationSucceeded;
        }
        /// <summary>
        /// Validates, then passes the whole row to the DAL UpdateRow. When validation fails,
        /// nothing reaches the DAL and false is returned.
        /// </summary>
        public bool UpdateRow(dstNextInvoiceNumber.tblNextInvoiceNumberRow vdrNextInvoiceNumber, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnOperationSucceeded = true;

            clsDALNextInvoiceNumber objDALNextInvoiceNumber = new clsDALNextInvoiceNumber();
            clsNextInvoiceNumberValidate objNextInvoiceNumberValidate = new clsNextInvoiceNumberValidate();
            try
            {
                if (objNextInvoiceNumberValidate.ValidateNextInvoiceNumber(vdrNextInvoiceNumber, ref rlsBLLMessage))
                    blnOperationSucceeded = objDALNextInvoiceNumber.UpdateRow(vdrNextInvoiceNumber);
                else
                    blnOperationSucceeded = false;
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnOperationSucceeded = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnOperationSucceeded = false;
                throw ex;
            }
            return blnOperationSucceeded;
        }
        /// <summary>
        /// Transactional update behind the same validation gate; the DAL call runs on rcnn inside
        /// rtrn, and a validation failure never touches the connection.
        /// </summary>
        public bool UpdateRow(dstNextInvoiceNumber.tblNextInvoiceNumberRow vdrNextInvoiceNumber, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnOperationSucceeded = true;

            clsDALNextInvoiceNumber objDALNextInvoiceNumber = new clsDALNextInvoiceNumber();
            clsNextInvoiceNumberValidate objNextInvoiceNumberValidate = new clsNextInvoiceNumberValidate();
            try
            {
                if (objNextInvoiceNumberValidate.ValidateNextInvoiceNumber(vdrNextInvoiceNumber, ref rlsBLLMessage))
                    blnOperationSucceeded = objDALNextInvoiceNumber.UpdateRow(vdrNextInvoiceNumber, ref rcnn, ref rtrn);
                else
                    blnOperationSucceeded = false;
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnOperationSucceeded = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnOperationSucceeded = false;
                throw ex;
            }
            return blnOperationSucceeded;
        }
        /// <summary>
        /// Chooses update or insert from the row's key. Like InsertRow and UpdateRow, this path
        /// validates first; on failure nothing is written, false is returned, and the reasons are
        /// left in rlsBLLMessage.
        /// </summary>
        public bool SaveRow(dstNextInvoiceNumber.tblNextInvoiceNumberRow vdrNextInvoiceNumber, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnOperationSucceeded = true;

            clsDALNextInvoiceNumber objDALNextInvoiceNumber = new clsDALNextInvoiceNumber();
            clsNextInvoiceNumberValidate objNextInvoiceNumberValidate = new clsNextInvoiceNumberValidate();
            try
            {
                // Validation is checked before the key. Example: an invalid row stops here
                // whatever its key. A valid row with lngPKNextInvoiceNumber 8 goes to UpdateRow
                // and leaves rintPKRowJustInserted alone. A valid row with key 0 or -1 goes to
                // InsertRow, which gets rintPKRowJustInserted by ref.
                if (!objNextInvoiceNumberValidate.ValidateNextInvoiceNumber(vdrNextInvoiceNumber, ref rlsBLLMessage))
                    blnOperationSucceeded = false;
                else if (vdrNextInvoiceNumber.lngPKNextInvoiceNumber > 0)
                    blnOperationSucceeded = objDALNextInvoiceNumber.UpdateRow(vdrNextInvoiceNumber);
                else
                    blnOperationSucceeded = objDALNextInvoiceNumber.InsertRow(vdrNextInvoiceNumber, ref rintPKRowJustInserted);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnOperationSucceeded = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnOperationSucceeded = false;
                throw ex;
            }
            return blnOperationSucceeded;
        }
        /// <summary>
        /// Transactional form of SaveRow, with the same key rule and validation. The commit or
        /// rollback is done by whoever supplied rcnn and rtrn.
        /// </summary>
        public bool SaveRow(dstNextInvoiceNumber.tblNextInvoiceNumberRow vdrNextInvoiceNumber, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnOperationSucceeded = true;

            clsDALNextInvoiceNumber objDALNextInvoiceNumber = new clsDALNextInvoiceNumber();
            // A new validator is built per call, like the DAL object, so no validation state
            // carries over from one save to the next.
            clsNextInvoiceNumberValidate objNextInvoiceNumberValidate = new clsNextInvoiceNumberValidate();
            try
            {
                // Same branch order as the non-transactional SaveRow, with both writes sent over
                // rcnn and rtrn, so either write joins any other work the caller does in that
                // transaction.
                if (!objNextInvoiceNumberValidate.ValidateNextInvoiceNumber(vdrNextInvoiceNumber, ref rlsBLLMessage))
                    blnOperationSucceeded = false;
                else if (vdrNextInvoiceNumber.lngPKNextInvoiceNumber > 0)
                    blnOperationSucceeded = objDALNextInvoiceNumber.UpdateRow(vdrNextInvoiceNumber, ref rcnn, ref rtrn);
                else
                    blnOperationSucceeded = objDALNextInvoiceNumber.InsertRow(vdrNextInvoiceNumber, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnOperationSucceeded = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnOperationSucceeded = false;
                throw ex;
            }
            return blnOperationSucceeded;
        }
        /// <summary>
        /// Loads rows matching vintFK through SelectByFKCompany into the caller's table and returns
        /// the DAL's bool as is.
        /// </summary>
        public bool GetRowsByFKCompany(int vintFK, ref dstNextInvoiceNumber.tblNextInvoiceNumberDataTable rdtNextInvoiceNumber)
        {
            bool blnOperationSucceededOrNoRowsFound = true;

            clsDALNextInvoiceNumber objDALNextInvoiceNumber = new clsDALNextInvoiceNumber();
            try
            {
                blnOperationSucceededOrNoRowsFound = objDALNextInvoiceNumber.SelectByFKCompany(vintFK, ref rdtNextInvoiceNumber);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnOperationSucceededOrNoRowsFound = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnOperationSucceededOrNoRowsFound = false;
                throw ex;
            }
            return blnOperationSucceededOrNoRowsFound;
        }
        /// <summary>
        /// Deletes through DeleteByFKCompany, so the rows removed are whichever ones the DAL
        /// matches to vintFK. Failures surface as rethrown exceptions rather than a false return.
        /// </summary>
        public bool DeleteRowsByFKCompany(int vintFK)
        {
            bool blnOperationSucceededOrNoRowsFound = true;

            clsDALNextInvoiceNumber objDALNextInvoiceNumber = new clsDALNextInvoiceNumber();
            try
            {
                blnOperationSucceededOrNoRowsFound = objDALNextInvoiceNumber.DeleteByFKCompany(vintFK);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnOperationSucceededOrNoRowsFound = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnOperationSucceededOrNoRowsFound = false;
                throw ex;
            }
            return blnOperationSucceededOrNoRowsFound;
        }

    }
}
