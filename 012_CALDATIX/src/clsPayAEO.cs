/*
 * Business-layer front for PayAEO rows. Each public method builds a fresh clsDALPayAEO, forwards
 * its arguments, and returns the Boolean the data layer gives back. InsertRow and UpdateRow first
 * pass the row through clsPayAEOValidate and reach the data layer only when that returns true.
 * SaveRow picks update or insert from the primary key alone. Each write has a second overload that
 * threads the caller's SqlConnection and SqlTransaction through to the data layer. The class keeps
 * no fields, so its methods carry no state between calls and can be called in any order.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Windows.Forms;
using BELNETIX;

namespace CALDATIX
{
    public class clsPayAEO
    {
        /// <summary>
        /// Looks up one row by primary key. The typed table goes to the DAL by ref, so whatever
        /// table the DAL leaves in that reference is what the caller sees afterwards.
        /// </summary>
        public Boolean GetPayAEORow(int vintPK, ref dstPayAEO.tblPayAEODataTable rdtPayAEO)
        {
            Boolean blnRetValue = true;
            clsDALPayAEO objPayAEO = new clsDALPayAEO();

            try
            {
                // The result is the DAL's own verdict; this layer adds no check of its own on
                // whether a row came back.
                blnRetValue = objPayAEO.SelectRow(vintPK, ref rdtPayAEO);
            }
            catch (SqlException SQLex)
            {
                // Both catch blocks rethrow, so a caller gets either a returned value or an
                // exception. A false return therefore never comes from an exception reaching this
                // method.
                blnRetValue = false;
                throw SQLex;
            }
            catch (Exception Ex)
            {
                blnRetValue = false;
                throw Ex;
            }

            return blnRetValue;
        }

        /// <summary>
        /// Takes no key or filter and returns what the DAL's SelectRows produces, using the same
        /// by-ref table pattern as GetPayAEORow.
        /// </summary>
        public Boolean GetPayAEORows(ref dstPayAEO.tblPayAEODataTable rdtPayAEO)
        {
            Boolean blnRetValue = true;
            clsDALPayAEO objPayAEO = new clsDALPayAEO();

            try
            {
                blnRetValue = objPayAEO.SelectRows(ref rdtPayAEO);
            }
            catch (SqlException SQLex)
            {
                blnRetValue = false;
                throw SQLex;
            }
            catch (Exception Ex)
            {
                blnRetValue = false;
                throw Ex;
            }

            return blnRetValue;
        }

        /// <summary>
        /// Deletes by primary key and returns DeleteRow's Boolean unchanged; nothing is validated
        /// first.
        /// </summary>
        public Boolean DeletePayAEORow(int vintPK)
        {
            Boolean blnRetValue = true;
            clsDALPayAEO objPayAEO = new clsDALPayAEO();

            try
            {
                blnRetValue = objPayAEO.DeleteRow(vintPK);
            }
            catch (SqlException SQLex)
            {
                blnRetValue = false;
                throw SQLex;
            }
            catch (Exception Ex)
            {
                blnRetValue = false;
                throw Ex;
            }

            return blnRetValue;
        }

        /// <summary>
        /// Takes no key or filter. The whole call is handed to the DAL's DeleteRows, so what gets
        /// removed is decided entirely there.
        /// </summary>
        public Boolean DeletePayAEORows()
        {
            Boolean blnRetValue = true;
            clsDALPayAEO objPayAEO = new clsDALPayAEO();

            try
            {
                blnRetValue = objPayAEO.DeleteRows();
            }
            catch (SqlException SQLex)
            {
                blnRetValue = false;
                throw SQLex;
            }
            catch (Exception Ex)
            {
                blnRetValue = false;
                throw Ex;
            }

            return blnRetValue;
        }

        /// <summary>
        /// Validates, then inserts without any caller-supplied connection or transaction.
        /// rlsBLLMessage goes to the validator by ref, so the caller can read whatever messages it
        /// collects. rintPKRowJustInserted reaches the DAL only when validation passes; otherwise
        /// it keeps the caller's value.
        /// </summary>
        public Boolean InsertRow(dstPayAEO.tblPayAEORow vdrPayAEO, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnRetValue = true;
            clsDALPayAEO objPayAEO = new clsDALPayAEO();
            clsPayAEOValidate vObj = new clsPayAEOValidate();

            try
            {
                // Validation gates the write. When this is false, no database call is made and the
                // method returns false.
                if (vObj.ValidatePayAEO(vdrPayAEO, ref rlsBLLMessage))
                {
                    // The DAL receives rintPKRowJustInserted by ref, so any key it writes there
                    // flows back to this method's caller.
                    blnRetValue = objPayAEO.InsertRow(vdrPayAEO, ref rintPKRowJustInserted);
                }
                else
                {
                    blnRetValue = false;
                }

            }
            catch (SqlException SQLex)
            {
                blnRetValue = false;
                throw SQLex;
            }
            catch (Exception Ex)
            {
                blnRetValue = false;
                throw Ex;
            }

            return blnRetValue;
        }

        /// <summary>
        /// Same flow as the three-argument InsertRow, except that rcnn and rtrn are handed to the
        /// DAL's transactional InsertRow. This method itself neither opens, commits nor rolls back
        /// either of them.
        /// </summary>
        public Boolean InsertRow(dstPayAEO.tblPayAEORow vdrPayAEO, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnRetValue = true;
            clsDALPayAEO objPayAEO = new clsDALPayAEO();
            clsPayAEOValidate vObj = new clsPayAEOValidate();

            try
            {
                // Validation runs before the connection and transaction are passed anywhere, so a
                // failed check leaves both unused by this call.
                if (vObj.ValidatePayAEO(vdrPayAEO, ref rlsBLLMessage))
                {
                    blnRetValue = objPayAEO.InsertRow(vdrPayAEO, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRetValue = false;
                }

            }
            catch (SqlException SQLex)
            {
                blnRetValue = false;
                throw SQLex;
            }
            catch (Exception Ex)
            {
                blnRetValue = false;
                throw Ex;
            }

            return blnRetValue;
        }

        /// <summary>
        /// Validates the row, then updates it. No separate key argument is taken, so the DAL works
        /// from the row alone.
        /// </summary>
        public Boolean UpdateRow(dstPayAEO.tblPayAEORow vdrPayAEO, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnRetValue = true;
            clsDALPayAEO objPayAEO = new clsDALPayAEO();
            clsPayAEOValidate vObj = new clsPayAEOValidate();

            try
            {
                if (vObj.ValidatePayAEO(vdrPayAEO, ref rlsBLLMessage))
                {
                    // Reached only after validation succeeds. The returned flag is the DAL's, so a
                    // caller cannot tell a validation failure from a DAL false except by
                    // inspecting rlsBLLMessage.
                    blnRetValue = objPayAEO.UpdateRow(vdrPayAEO);
                }
                else
                {
                    blnRetValue = false;
                }
            }
            catch (SqlException SQLex)
            {
                blnRetValue = false;
                throw SQLex;
            }
            catch (Exception Ex)
            {
                blnRetValue = false;
                throw Ex;
            }

            return blnRetValue;
        }

        /// <summary>
        /// Transactional update. After validation, the row, rcnn and rtrn go to the DAL's
        /// UpdateRow, and control of the transaction stays with the caller.
        /// </summary>
        public Boolean UpdateRow(dstPayAEO.tblPayAEORow vdrPayAEO, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnRetValue = true;
            clsDALPayAEO objPayAEO = new clsDALPayAEO();
            clsPayAEOValidate vObj = new clsPayAEOValidate();

            try
            {
                if (vObj.ValidatePayAEO(vdrPayAEO, ref rlsBLLMessage))
                {
                    blnRetValue = objPayAEO.UpdateRow(vdrPayAEO, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRetValue = false;
                }
            }
            catch (SqlException SQLex)
            {
                blnRetValue = false;
                throw SQLex;
            }
            catch (Exception Ex)
            {
                blnRetValue = false;
                throw Ex;
            }

            return blnRetValue;
        }

        /// <summary>
        /// Upsert by key: a positive lngPKPayAEO selects update and any other value selects insert.
        /// No validator is called on this path; the row goes straight to the DAL.
        /// </summary>
        public Boolean SaveRow(dstPayAEO.tblPayAEORow vdrPayAEO, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnRetValue = true;
            clsDALPayAEO objPayAEO = new clsDALPayAEO();

            try
            {
                // Example: lngPKPayAEO = 42 goes to UpdateRow, while 0 or -1 goes to InsertRow.
                // The column is read through the typed-row accessor, so a DBNull value there
                // throws, and the exception is rethrown below.
                if (vdrPayAEO.lngPKPayAEO > 0)
                {
                    blnRetValue = objPayAEO.UpdateRow(vdrPayAEO);
                }
                else
                {
                    // rintPKRowJustInserted is passed only on this branch. After an update it
                    // keeps whatever value the caller supplied.
                    blnRetValue = objPayAEO.InsertRow(vdrPayAEO, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException SQLex)
            {
                blnRetValue = false;
                throw SQLex;
            }
            catch (Exception Ex)
            {
                blnRetValue = false;
                throw Ex;
            }

            return blnRetValue;
        }

        /// <summary>
        /// Transactional form of SaveRow with the same key test. rcnn and rtrn go to whichever DAL
        /// write the key selects.
        /// </summary>
        public Boolean SaveRow(dstPayAEO.tblPayAEORow vdrPayAEO, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnRetValue = true;
            clsDALPayAEO objPayAEO = new clsDALPayAEO();

            try
            {
                if (vdrPayAEO.lngPKPayAEO > 0)
                {
                    blnRetValue = objPayAEO.UpdateRow(vdrPayAEO, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRetValue = objPayAEO.InsertRow(vdrPayAEO, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException SQLex)
            {
                blnRetValue = false;
                throw SQLex;
            }
            catch (Exception Ex)
            {
                blnRetValue = false;
                throw Ex;
            }

            return blnRetValue;
        }

        /// <summary>
        /// Fetches the rows whose FKPay value equals vintFK into rdtPayAEO through the DAL's
        /// SelectByFKPay.
        /// </summary>
        public Boolean GetRowsByFKPay(int vintFK, ref dstPayAEO.tblPayAEODataTable rdtPayAEO)
        {
            Boolean blnRetValue = true;
            clsDALPayAEO objPayAEO = new clsDALPayAEO();

            try
            {
                blnRetValue = objPayAEO.SelectByFKPay(vintFK, ref rdtPayAEO);
            }
            catch (SqlException SQLex)
            {
                blnRetValue = false;
                throw SQLex;
            }
            catch (Exception Ex)
            {
                blnRetValue = false;
                throw Ex;
            }

            return blnRetValue;
        }

        /// <summary>
        /// Same by-ref fetch pattern, keyed on the FKLUAEO value.
        /// </summary>
        public Boolean GetRowsByFKLUAEO(int vintFK, ref dstPayAEO.tblPayAEODataTable rdtPayAEO)
        {
            Boolean blnRetValue = true;
            clsDALPayAEO objPayAEO = new clsDALPayAEO();

            try
            {
                blnRetValue = objPayAEO.SelectByFKLUAEO(vintFK, ref rdtPayAEO);
            }
            catch (SqlException SQLex)
            {
                blnRetValue = false;
                throw SQLex;
            }
            catch (Exception Ex)
            {
                blnRetValue = false;
                throw Ex;
            }

            return blnRetValue;
        }

        /// <summary>
        /// Same by-ref fetch pattern, keyed on the FKEmployeeAEO value.
        /// </summary>
        public Boolean GetRowsByFKEmployeeAEO(int vintFK, ref dstPayAEO.tblPayAEODataTable rdtPayAEO)
        {
            Boolean blnRetValue = true;
            clsDALPayAEO objPayAEO = new clsDALPayAEO();

            try
            {
                blnRetValue = objPayAEO.SelectByFKEmployeeAEO(vintFK, ref rdtPayAEO);
            }
            catch (SqlException SQLex)
            {
                blnRetValue = false;
                throw SQLex;
            }
            catch (Exception Ex)
            {
                blnRetValue = false;
                throw Ex;
            }

            return blnRetValue;
        }

        /// <summary>
        /// Deletes by FKPay value without validation or a caller transaction, and returns the DAL's
        /// Boolean as it is.
        /// </summary>
        public Boolean DeleteRowsByFKPay(int vintFK)
        {
            Boolean blnRetValue = true;
            clsDALPayAEO objPayAEO = new clsDALPayAEO();

            try
            {
                blnRetValue = objPayAEO.DeleteByFKPay(vintFK);
            }
            catch (SqlException SQLex)
            {
                blnRetValue = false;
                throw SQLex;
            }
            catch (Exception Ex)
            {
                blnRetValue = false;
                throw Ex;
            }

            return blnRetValue;
        }

        /// <summary>
        /// Delete keyed on FKLUAEO, using the same pass-through as DeleteRowsByFKPay.
        /// </summary>
        public Boolean DeleteRowsByFKLUAEO(int vintFK)
        {
            Boolean blnRetValue = true;
            clsDALPayAEO objPayAEO = new clsDALPayAEO();

            try
            {
                blnRetValue = objPayAEO.DeleteByFKLUAEO(vintFK);
            }
            catch (SqlException SQLex)
            {
                blnRetValue = false;
                throw SQLex;
            }
            catch (Exception Ex)
            {
                blnRetValue = false;
                throw Ex;
            }

            return blnRetValue;
        }

        /// <summary>
        /// Delete keyed on FKEmployeeAEO, using the same pass-through as DeleteRowsByFKPay.
        /// </summary>
        public Boolean DeleteRowsByFKEmployeeAEO(int vintFK)
        {
            Boolean blnRetValue = true;
            clsDALPayAEO objPayAEO = new clsDALPayAEO();

            try
            {
                blnRetValue = objPayAEO.DeleteByFKEmployeeAEO(vintFK);
            }
            catch (SqlException SQLex)
            {
                blnRetValue = false;
                throw SQLex;
            }
            catch (Exception Ex)
            {
                blnRetValue = false;
                throw Ex;
            }

            return blnRetValue;
        }

    }
}
