/*
 * Business-layer wrapper for EYU rows that forwards reads, deletes, inserts and updates to a new
 * clsDALEYU created inside each call, and returns that call's boolean result. Inserts and updates
 * first run clsEYUValidate.ValidateEYU against the caller's message list and reach the data layer
 * only when it returns true. Overloads that take a SqlConnection and SqlTransaction by reference
 * pass them unchanged to the data layer, so the write runs on the caller's connection and
 * transaction. SaveRow chooses update or insert from the row's primary key. Every catch rethrows,
 * so a failure reaches the caller as an exception rather than as a false return.
 */
using System;
using System.Data.SqlClient;
using BELNETIX;

namespace CALDATIX
{
    public class clsEYU
    {
        /// <summary>
        /// Fetches one row by primary key. The caller's table goes by reference to
        /// clsDALEYU.SelectRow, and that call's true or false result is returned as is.
        /// </summary>
        public bool GetEYURow(int vintPK, ref dstEYU.tblEYUDataTable rdtEYU)
        {
            bool blnReturnValue = true;
            clsDALEYU clsDALEYU = new clsDALEYU();

            try
            {
                blnReturnValue = clsDALEYU.SelectRow(vintPK, ref rdtEYU);
            }
            catch (SqlException sqlex)
            {
                blnReturnValue = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }

            return blnReturnValue;
        }

        /// <summary>
        /// Follows the same pattern as GetEYURow but passes no key: the caller's table goes to
        /// SelectRows and its result is returned.
        /// </summary>
        public bool GetEYURows(ref dstEYU.tblEYUDataTable rdtEYU)
        {
            bool blnReturnValue = true;
            clsDALEYU clsDALEYU = new clsDALEYU();

            try
            {
                blnReturnValue = clsDALEYU.SelectRows(ref rdtEYU);
            }
            catch (SqlException sqlex)
            {
                blnReturnValue = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }

            return blnReturnValue;
        }

        /// <summary>
        /// Deletes by primary key through clsDALEYU.DeleteRow; deletes use no validator and no
        /// message list.
        /// </summary>
        public bool DeleteEYURow(int vintPK)
        {
            bool blnReturnValue = true;
            clsDALEYU clsDALEYU = new clsDALEYU();

            try
            {
                blnReturnValue = clsDALEYU.DeleteRow(vintPK);
            }
            catch (SqlException sqlex)
            {
                blnReturnValue = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }

            return blnReturnValue;
        }

        /// <summary>
        /// Calls DeleteRows with no filter argument, so the data layer alone decides which rows
        /// that call removes.
        /// </summary>
        public bool DeleteEYURows()
        {
            bool blnReturnValue = true;
            clsDALEYU clsDALEYU = new clsDALEYU();

            try
            {
                blnReturnValue = clsDALEYU.DeleteRows();
            }
            catch (SqlException sqlex)
            {
                blnReturnValue = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }

            return blnReturnValue;
        }

        /// <summary>
        /// Validation gates the insert: ValidateEYU receives rlsBLLMessage by reference, and
        /// clsDALEYU.InsertRow runs and gets rintPKRowJustInserted only when that check returns
        /// true.
        /// </summary>
        public bool InsertRow(dstEYU.tblEYURow vdrEYU, ref int rintPKRowJustInserted, ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturnValue = true;
            clsDALEYU clsDALEYU = new clsDALEYU();
            clsEYUValidate clsEYUValidate = new clsEYUValidate();

            try
            {
                if (clsEYUValidate.ValidateEYU(vdrEYU, ref rlsBLLMessage))
                {
                    blnReturnValue = clsDALEYU.InsertRow(vdrEYU, ref rintPKRowJustInserted);
                }
                else
                {
                    // When validation fails nothing is written, and rintPKRowJustInserted keeps
                    // the value the caller passed in. Any messages the validator recorded stay in
                    // rlsBLLMessage.
                    blnReturnValue = false;
                }
            }
            catch (SqlException sqlex)
            {
                blnReturnValue = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }

            return blnReturnValue;
        }

        /// <summary>
        /// Uses the same validation gate as the insert above. Here the caller's connection and
        /// transaction also go by reference to the data layer, so the insert runs inside whatever
        /// transaction the caller has begun.
        /// </summary>
        public bool InsertRow(dstEYU.tblEYURow vdrEYU, ref int rintPKRowJustInserted, ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturnValue = true;
            clsDALEYU clsDALEYU = new clsDALEYU();
            clsEYUValidate clsEYUValidate = new clsEYUValidate();

            try
            {
                if (clsEYUValidate.ValidateEYU(vdrEYU, ref rlsBLLMessage))
                {
                    blnReturnValue = clsDALEYU.InsertRow(vdrEYU, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    // A rejected row returns false before the connection or transaction is passed
                    // anywhere. This class never commits or rolls back, so the caller handles the
                    // transaction in both cases.
                    blnReturnValue = false;
                }
            }
            catch (SqlException sqlex)
            {
                blnReturnValue = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }

            return blnReturnValue;
        }

        /// <summary>
        /// Uses the same pattern as the insert: validate against rlsBLLMessage first, then call
        /// clsDALEYU.UpdateRow only if the check succeeds. No key is returned.
        /// </summary>
        public bool UpdateRow(dstEYU.tblEYURow vdrEYU, ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturnValue = true;
            clsDALEYU clsDALEYU = new clsDALEYU();
            clsEYUValidate clsEYUValidate = new clsEYUValidate();

            try
            {
                if (clsEYUValidate.ValidateEYU(vdrEYU, ref rlsBLLMessage))
                {
                    blnReturnValue = clsDALEYU.UpdateRow(vdrEYU);
                }
                else
                {
                    blnReturnValue = false;
                }
            }
            catch (SqlException sqlex)
            {
                blnReturnValue = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }

            return blnReturnValue;
        }

        /// <summary>
        /// Works like the UpdateRow above, but passes the caller's connection and transaction by
        /// reference to the data layer's UpdateRow.
        /// </summary>
        public bool UpdateRow(dstEYU.tblEYURow vdrEYU, ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturnValue = true;
            clsDALEYU clsDALEYU = new clsDALEYU();
            clsEYUValidate clsEYUValidate = new clsEYUValidate();

            try
            {
                if (clsEYUValidate.ValidateEYU(vdrEYU, ref rlsBLLMessage))
                {
                    blnReturnValue = clsDALEYU.UpdateRow(vdrEYU, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturnValue = false;
                }
            }
            catch (SqlException sqlex)
            {
                blnReturnValue = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }

            return blnReturnValue;
        }

        /// <summary>
        /// Chooses the write from the primary key and calls clsDALEYU directly. When lngPKEYU is
        /// greater than zero, the call goes to UpdateRow; when it is zero or below, the call goes
        /// to InsertRow. For example, a new row with key 0 is inserted and rintPKRowJustInserted is
        /// handed to the data layer. A row with key 42 is updated and rintPKRowJustInserted is left
        /// unchanged.
        /// </summary>
        public bool SaveRow(dstEYU.tblEYURow vdrEYU, ref int rintPKRowJustInserted, ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturnValue = true;
            clsDALEYU clsDALEYU = new clsDALEYU();

            try
            {
                if (vdrEYU.lngPKEYU > 0)
                {
                    blnReturnValue = clsDALEYU.UpdateRow(vdrEYU);
                }
                else
                {
                    blnReturnValue = clsDALEYU.InsertRow(vdrEYU, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException sqlex)
            {
                blnReturnValue = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }

            return blnReturnValue;
        }

        /// <summary>
        /// Transactional form of SaveRow: it applies the same lngPKEYU greater-than-zero test, and
        /// both branches use the caller's connection and transaction.
        /// </summary>
        public bool SaveRow(dstEYU.tblEYURow vdrEYU, ref int rintPKRowJustInserted, ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturnValue = true;
            clsDALEYU clsDALEYU = new clsDALEYU();

            try
            {
                if (vdrEYU.lngPKEYU > 0)
                {
                    blnReturnValue = clsDALEYU.UpdateRow(vdrEYU, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturnValue = clsDALEYU.InsertRow(vdrEYU, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException sqlex)
            {
                blnReturnValue = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }

            return blnReturnValue;
        }

        /// <summary>
        /// Looks up rows by an employee foreign key, passing vintFK and the caller's table to
        /// clsDALEYU.SelectByFKEmployee and returning its result.
        /// </summary>
        public bool GetRowsByFKEmployee(int vintFK, ref dstEYU.tblEYUDataTable rdtEYU)
        {
            bool blnReturnValue = true;
            clsDALEYU clsDALEYU = new clsDALEYU();

            try
            {
                blnReturnValue = clsDALEYU.SelectByFKEmployee(vintFK, ref rdtEYU);
            }
            catch (SqlException sqlex)
            {
                blnReturnValue = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }

            return blnReturnValue;
        }
        /// <summary>
        /// Performs the same lookup keyed on the LUTaxYear foreign key, through
        /// SelectByFKLUTaxYear.
        /// </summary>
        public bool GetRowsByFKLUTaxYear(int vintFK, ref dstEYU.tblEYUDataTable rdtEYU)
        {
            bool blnReturnValue = true;
            clsDALEYU clsDALEYU = new clsDALEYU();

            try
            {
                blnReturnValue = clsDALEYU.SelectByFKLUTaxYear(vintFK, ref rdtEYU);
            }
            catch (SqlException sqlex)
            {
                blnReturnValue = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }

            return blnReturnValue;
        }
        /// <summary>
        /// Performs the same lookup keyed on the RTILog foreign key, through SelectByFKRTILog.
        /// </summary>
        public bool GetRowsByFKRTILog(int vintFK, ref dstEYU.tblEYUDataTable rdtEYU)
        {
            bool blnReturnValue = true;
            clsDALEYU clsDALEYU = new clsDALEYU();

            try
            {
                blnReturnValue = clsDALEYU.SelectByFKRTILog(vintFK, ref rdtEYU);
            }
            catch (SqlException sqlex)
            {
                blnReturnValue = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }

            return blnReturnValue;
        }

        /// <summary>
        /// Deletes by employee foreign key through DeleteByFKEmployee and returns the data layer's
        /// result unchanged.
        /// </summary>
        public bool DeleteRowsByFKEmployee(int vintFK)
        {
            bool blnReturnValue = true;
            clsDALEYU clsDALEYU = new clsDALEYU();

            try
            {
                blnReturnValue = clsDALEYU.DeleteByFKEmployee(vintFK);
            }
            catch (SqlException sqlex)
            {
                blnReturnValue = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }

            return blnReturnValue;
        }
        /// <summary>
        /// Deletes by the LUTaxYear foreign key through DeleteByFKLUTaxYear and returns that
        /// result.
        /// </summary>
        public bool DeleteRowsByFKLUTaxYear(int vintFK)
        {
            bool blnReturnValue = true;
            clsDALEYU clsDALEYU = new clsDALEYU();

            try
            {
                blnReturnValue = clsDALEYU.DeleteByFKLUTaxYear(vintFK);
            }
            catch (SqlException sqlex)
            {
                blnReturnValue = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }

            return blnReturnValue;
        }
        /// <summary>
        /// Deletes by the RTILog foreign key through DeleteByFKRTILog and returns that result.
        /// </summary>
        public bool DeleteRowsByFKRTILog(int vintFK)
        {
            bool blnReturnValue = true;
            clsDALEYU clsDALEYU = new clsDALEYU();

            try
            {
                blnReturnValue = clsDALEYU.DeleteByFKRTILog(vintFK);
            }
            catch (SqlException sqlex)
            {
                blnReturnValue = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }

            return blnReturnValue;
        }
    }
}
