/*
 * Business-layer wrapper for printer rows over clsDALPrinter. Reads and deletes pass straight
 * through. InsertRow and UpdateRow first run clsPrinterValidate.ValidatePrinter with the caller's
 * message list and call the DAL only when it passes, while SaveRow chooses update or insert by the
 * row's key without that validation step. Each write comes in two overloads: one lets the DAL
 * manage its own connection, and the other takes a connection and transaction that the caller
 * opens and then commits or rolls back.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using BELNETIX;

namespace CALDATIX
{
    /// <summary>
    /// Keeps no state. Each method creates its own clsDALPrinter, and the validating methods also
    /// create their own clsPrinterValidate.
    /// </summary>
    public class clsPrinter
    {
        #region Methods

        #region Get
        /// <summary>
        /// Returns the result of the DAL's SelectRow for key vintPK, with rdtPrinter filled by
        /// reference.
        /// </summary>
        public bool GetPrinterRow(int vintPK, ref dstPrinter.tblPrinterDataTable rdtPrinter)
        {
            bool blnResult = true;
            clsDALPrinter objDALPrinter = new clsDALPrinter();

            try
            {
                blnResult = objDALPrinter.SelectRow(vintPK, ref rdtPrinter);
            }
            catch (SqlException excSQL)
            {
                // The handlers rethrow, so a caller sees the exception rather than a false return.
                blnResult = false;
                throw excSQL;
            }
            catch (Exception exc)
            {
                blnResult = false;
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Fills rdtPrinter with every row SelectRows returns.
        /// </summary>
        public bool GetPrinterRows(ref dstPrinter.tblPrinterDataTable rdtPrinter)
        {
            bool blnResult = true;
            clsDALPrinter objDALPrinter = new clsDALPrinter();

            try
            {
                blnResult = objDALPrinter.SelectRows(ref rdtPrinter);
            }
            catch (SqlException excSQL)
            {
                blnResult = false;
                throw excSQL;
            }
            catch (Exception exc)
            {
                blnResult = false;
                throw exc;
            }
            return blnResult;
        }
        #endregion Get

        #region Delete
        /// <summary>
        /// Deletes the row with key vintPK through the DAL and returns the DAL's result.
        /// </summary>
        public bool DeletePrinterRow(int vintPK)
        {
            bool blnResult = true;
            clsDALPrinter objDALPrinter = new clsDALPrinter();

            try
            {
                blnResult = objDALPrinter.DeleteRow(vintPK);
            }
            catch (SqlException excSQL)
            {
                blnResult = false;
                throw excSQL;
            }
            catch (Exception exc)
            {
                blnResult = false;
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Takes no key: it calls DeleteRows with no filter and returns its result.
        /// </summary>
        public bool DeletePrinterRows()
        {
            bool blnResult = true;
            clsDALPrinter objDALPrinter = new clsDALPrinter();

            try
            {
                blnResult = objDALPrinter.DeleteRows();
            }
            catch (SqlException excSQL)
            {
                blnResult = false;
                throw excSQL;
            }
            catch (Exception exc)
            {
                blnResult = false;
                throw exc;
            }
            return blnResult;
        }

        #endregion Delete

        #region Save
        /// <summary>
        /// Returns false without touching the database when ValidatePrinter fails. Otherwise it
        /// returns the DAL insert's result, with rintPKRowJustInserted passed on for its output.
        /// </summary>
        public bool InsertRow(dstPrinter.tblPrinterRow vdrPrinter, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnResult = true;
            clsDALPrinter objDALPrinter = new clsDALPrinter();
            clsPrinterValidate objPrinterValidate = new clsPrinterValidate();

            try
            {
                // ValidatePrinter receives rlsBLLMessage by reference, so it works with the
                // caller's own list.
                if (objPrinterValidate.ValidatePrinter(vdrPrinter, ref rlsBLLMessage))
                {
                    blnResult = objDALPrinter.InsertRow(vdrPrinter, ref rintPKRowJustInserted);
                }
                else
                {
                    blnResult = false;
                }
            }
            catch (SqlException excSQL)
            {
                blnResult = false;
                throw excSQL;
            }
            catch (Exception exc)
            {
                blnResult = false;
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Runs the same check as the InsertRow overload above, but the insert runs on rcnn inside
        /// rtrn. This method neither commits nor rolls back, leaving that to the caller after a
        /// true or false result.
        /// </summary>
        public bool InsertRow(dstPrinter.tblPrinterRow vdrPrinter, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnResult = true;
            clsDALPrinter objDALPrinter = new clsDALPrinter();
            clsPrinterValidate objPrinterValidate = new clsPrinterValidate();

            try
            {
                if (objPrinterValidate.ValidatePrinter(vdrPrinter, ref rlsBLLMessage))
                {
                    blnResult = objDALPrinter.InsertRow(vdrPrinter, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnResult = false;
                }
            }
            catch (SqlException excSQL)
            {
                blnResult = false;
                throw excSQL;
            }
            catch (Exception exc)
            {
                blnResult = false;
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Validates first and updates only when ValidatePrinter returns true. A failed validation
        /// returns false with no DAL call.
        /// </summary>
        public bool UpdateRow(dstPrinter.tblPrinterRow vdrPrinter, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnResult = true;
            clsDALPrinter objDALPrinter = new clsDALPrinter();
            clsPrinterValidate objPrinterValidate = new clsPrinterValidate();

            try
            {
                if (objPrinterValidate.ValidatePrinter(vdrPrinter, ref rlsBLLMessage))
                {
                    blnResult = objDALPrinter.UpdateRow(vdrPrinter);
                }
                else
                {
                    blnResult = false;
                }
            }
            catch (SqlException excSQL)
            {
                blnResult = false;
                throw excSQL;
            }
            catch (Exception exc)
            {
                blnResult = false;
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Transactional form of UpdateRow: the update goes through rcnn and rtrn, and completing
        /// or undoing the transaction is left to the caller.
        /// </summary>
        public bool UpdateRow(dstPrinter.tblPrinterRow vdrPrinter, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnResult = true;
            clsDALPrinter objDALPrinter = new clsDALPrinter();
            clsPrinterValidate objPrinterValidate = new clsPrinterValidate();

            try
            {
                if (objPrinterValidate.ValidatePrinter(vdrPrinter, ref rlsBLLMessage))
                {
                    blnResult = objDALPrinter.UpdateRow(vdrPrinter, ref rcnn, ref rtrn);
                }
                else
                {
                    blnResult = false;
                }
            }
            catch (SqlException excSQL)
            {
                blnResult = false;
                throw excSQL;
            }
            catch (Exception exc)
            {
                blnResult = false;
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Chooses by lngPKPrinter: a key above 0 updates, and 0 or below inserts. For example, key
        /// 3 updates printer 3, while 0 inserts and receives rintPKRowJustInserted from the DAL. No
        /// ValidatePrinter call is made here, unlike InsertRow and UpdateRow.
        /// </summary>
        public bool SaveRow(dstPrinter.tblPrinterRow vdrPrinter, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnResult = true;
            clsDALPrinter objDALPrinter = new clsDALPrinter();

            try
            {
                if (vdrPrinter.lngPKPrinter > 0)
                {
                    blnResult = objDALPrinter.UpdateRow(vdrPrinter);
                }
                else
                {
                    blnResult = objDALPrinter.InsertRow(vdrPrinter, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException excSQL)
            {
                blnResult = false;
                throw excSQL;
            }
            catch (Exception exc)
            {
                blnResult = false;
                throw exc;
            }
            return blnResult;
        }
        /// <summary>
        /// Makes the same choice as the SaveRow above, routed to the DAL overloads that take rcnn
        /// and rtrn, so the caller controls commit and rollback.
        /// </summary>
        public bool SaveRow(dstPrinter.tblPrinterRow vdrPrinter, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnResult = true;
            clsDALPrinter objDALPrinter = new clsDALPrinter();

            try
            {
                if (vdrPrinter.lngPKPrinter > 0)
                {
                    blnResult = objDALPrinter.UpdateRow(vdrPrinter, ref rcnn, ref rtrn);
                }
                else
                {
                    blnResult = objDALPrinter.InsertRow(vdrPrinter, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException excSQL)
            {
                blnResult = false;
                throw excSQL;
            }
            catch (Exception exc)
            {
                blnResult = false;
                throw exc;
            }
            return blnResult;
        }
        #endregion Save

        #endregion Methods
    }
}
