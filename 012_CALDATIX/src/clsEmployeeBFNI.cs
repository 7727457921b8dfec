using System;
using System.Collections.Generic;
using System.Data; using System.Data.SqlClient;
using BELNETIX; using DraleRix;

namespace CALDATIX
{
    /// <summary>
    /// Business-rules wrapper over the employee national-insurance data layer; each method builds
    /// its own data-layer object and passes exceptions up to the caller instead of handling them.
    /// </summary>
    public class clsEmployeeBFNI
    {
        /// <summary>
        /// Fills the supplied table with the row for the given key. The return value comes straight
        /// from the data layer, so false means it reported failure; exceptions are thrown rather
        /// than returned as false.
        /// </summary>
        public Boolean GetEmployeeBFNIRow(int vintPK, ref dstEmployeeBFNI.tblEmployeeBFNIDataTable rdtEmployeeBFNI)
        {
            bool blnOK = true;
            clsDALEmployeeBFNI objDALEmployeeBFNI = new clsDALEmployeeBFNI();

            try
            {
                // The ref table is filled in place, so the caller's table reference may be
                // replaced or changed by this call.
                blnOK = objDALEmployeeBFNI.SelectRow(vintPK, ref rdtEmployeeBFNI);
            }
            catch (SqlException SQLExcep)
            {
                // Something has gone wrong - database error
                blnOK = false;
                // Rethrowing the caught variable resets the stack trace to this line, so callers
                // see the trace start here.
                throw SQLExcep; // rethrow to enable higher levels to process it
            }
            catch (Exception Excp)
            {
                // Something has gone wrong - not database error
                blnOK = false;
                throw Excp; // rethrow to enable higher levels to process it
            }
            return blnOK;
        } // end GetEmployeeBFNIRow
        /// <summary>
        /// Loads every employee national-insurance row into the supplied table.
        /// </summary>
        public Boolean GetEmployeeBFNIRows(ref dstEmployeeBFNI.tblEmployeeBFNIDataTable rdtEmployeeBFNI)
        {
            bool blnOK = true;
            clsDALEmployeeBFNI objDALEmployeeBFNI = new clsDALEmployeeBFNI();

            try
            {
                blnOK = objDALEmployeeBFNI.SelectRows(ref rdtEmployeeBFNI);
            }
            catch (SqlException SQLExcep)
            {
                // Something has gone wrong - database error
                blnOK = false;
                throw SQLExcep; // rethrow to enable higher levels to process it
            }
            catch (Exception Excp)
            {
                // Something has gone wrong - not database error
                blnOK = false;
                throw Excp; // rethrow to enable higher levels to process it
            }
            return blnOK;
        } // end GetEmployeeBFNIRows
        /// <summary>
        /// Deletes the row with the given key. No validation or message list is involved in
        /// deletes.
        /// </summary>
        public Boolean DeleteEmployeeBFNIRow(int vintPK)
        {
            bool blnOK = true;
            clsDALEmployeeBFNI objDALEmployeeBFNI = new clsDALEmployeeBFNI();

            try
            {
                blnOK = objDALEmployeeBFNI.DeleteRow(vintPK);
            }
            catch (SqlException SQLExcep)
            {
                // Something has gone wrong - database error
                blnOK = false;
                throw SQLExcep; // rethrow to enable higher levels to process it
            }
            catch (Exception Excp)
            {
                // Something has gone wrong - not database error
                blnOK = false;
                throw Excp; // rethrow to enable higher levels to process it
            }
            return blnOK;
        } // end DeleteEmployeeBFNIRow
        /// <summary>
        /// Deletes every employee national-insurance row, with no filter and no validation.
        /// </summary>
        public Boolean DeleteEmployeeBFNIRows()
        {
            bool blnOK = true;
            clsDALEmployeeBFNI objDALEmployeeBFNI = new clsDALEmployeeBFNI();

            try
            {
                blnOK = objDALEmployeeBFNI.DeleteRows();
            }
            catch (SqlException SQLExcep)
            {
                // Something has gone wrong - database error
                blnOK = false;
                throw SQLExcep; // rethrow to enable higher levels to process it
            }
            catch (Exception Excp)
            {
                // Something has gone wrong - not database error
                blnOK = false;
                throw Excp; // rethrow to enable higher levels to process it
            }
            return blnOK;
        } // end DeleteEmployeeBFNIRows
        /// <summary>
        /// Validates first and only inserts when validation passes; a validation failure returns
        /// false with the reasons left in the message list, and nothing is written.
        /// </summary>
        public Boolean InsertRow(dstEmployeeBFNI.tblEmployeeBFNIRow vdrEmployeeBFNI, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnOK = true;
            clsDALEmployeeBFNI objDALEmployeeBFNI = new clsDALEmployeeBFNI();
            clsEmployeeBFNIValidate objEmployeeBFNIValidate = new clsEmployeeBFNIValidate();

            try
            {
                // Validation adds to the caller's message list rather than replacing it, so
                // messages already in the list can make validation fail.
                if (objEmployeeBFNIValidate.ValidateEmployeeBFNI(vdrEmployeeBFNI, ref rlsBLLMessage) == true)
                {
					// The new key is written to rintPKRowJustInserted only on this path; when
					// validation fails the caller's value is left unchanged.
					blnOK = objDALEmployeeBFNI.InsertRow(vdrEmployeeBFNI, ref rintPKRowJustInserted);
                }
                else
                {
                    blnOK = false;
				}
            }
            catch (SqlException SQLExcep)
            {
                // Something has gone wrong - database error
                blnOK = false;
                throw SQLExcep; // rethrow to enable higher levels to process it
            }
            catch (Exception Excp)
            {
                // Something has gone wrong - not database error
                blnOK = false;
                throw Excp; // rethrow to enable higher levels to process it
            }
            return blnOK;
        } // end InsertRow
        /// <summary>
        /// Same as the plain insert, but runs on the caller's connection and transaction so it can
        /// be committed or rolled back with other work. This method neither commits nor closes
        /// them.
        /// </summary>
        public Boolean InsertRow(dstEmployeeBFNI.tblEmployeeBFNIRow vdrEmployeeBFNI, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnOK = true;
            clsDALEmployeeBFNI objDALEmployeeBFNI = new clsDALEmployeeBFNI();
            clsEmployeeBFNIValidate objEmployeeBFNIValidate = new clsEmployeeBFNIValidate();

            try
            {
                if (objEmployeeBFNIValidate.ValidateEmployeeBFNI(vdrEmployeeBFNI, ref rlsBLLMessage) == true)
                {
					blnOK = objDALEmployeeBFNI.InsertRow(vdrEmployeeBFNI, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnOK = false;
				}
            }
            catch (SqlException SQLExcep)
            {
                // Something has gone wrong - database error
                blnOK = false;
                throw SQLExcep; // rethrow to enable higher levels to process it
            }
            catch (Exception Excp)
            {
                // Something has gone wrong - not database error
                blnOK = false;
                throw Excp; // rethrow to enable higher levels to process it
            }
            return blnOK;
        } // end InsertRow
        /// <summary>
        /// Validates first and only updates when validation passes; on failure the row is not
        /// written and false is returned.
        /// </summary>
        public Boolean UpdateRow(dstEmployeeBFNI.tblEmployeeBFNIRow vdrEmployeeBFNI, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnOK = true;
            clsDALEmployeeBFNI objDALEmployeeBFNI = new clsDALEmployeeBFNI();
            clsEmployeeBFNIValidate objEmployeeBFNIValidate = new clsEmployeeBFNIValidate();

            try
            {
                if (objEmployeeBFNIValidate.ValidateEmployeeBFNI(vdrEmployeeBFNI, ref rlsBLLMessage) == true)
                {
					blnOK = objDALEmployeeBFNI.UpdateRow(vdrEmployeeBFNI);
                }
                else
                {
                    blnOK = false;
				}
            }
            catch (SqlException SQLExcep)
            {
                // Something has gone wrong - database error
                blnOK = false;
                throw SQLExcep; // rethrow to enable higher levels to process it
            }
            catch (Exception Excp)
            {
                // Something has gone wrong - not database error
                blnOK = false;
                throw Excp; // rethrow to enable higher levels to process it
            }
            return blnOK;
        } // end UpdateRow
        /// <summary>
        /// Update within the caller's connection and transaction; commit, rollback and closing stay
        /// with the caller.
        /// </summary>
        public Boolean UpdateRow(dstEmployeeBFNI.tblEmployeeBFNIRow vdrEmployeeBFNI, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnOK = true;
            clsDALEmployeeBFNI objDALEmployeeBFNI = new clsDALEmployeeBFNI();
            clsEmployeeBFNIValidate objEmployeeBFNIValidate = new clsEmployeeBFNIValidate();

            try
            {
                if (objEmployeeBFNIValidate.ValidateEmployeeBFNI(vdrEmployeeBFNI, ref rlsBLLMessage) == true)
                {
					blnOK = objDALEmployeeBFNI.UpdateRow(vdrEmployeeBFNI, ref rcnn, ref rtrn);
                }
                else
                {
                    blnOK = false;
				}
            }
            catch (SqlException SQLExcep)
            {
                // Something has gone wrong - database error
                blnOK = false;
                throw SQLExcep; // rethrow to enable higher levels to process it
            }
            catch (Exception Excp)
            {
                // Something has gone wrong - not database error
                blnOK = false;
                throw Excp; // rethrow to enable higher levels to process it
            }
            return blnOK;
        } // end UpdateRow
        /// <summary>
        /// Chooses update or insert by the key: a key above zero counts as an existing row, and
        /// zero or a negative key counts as new. Unlike InsertRow and UpdateRow, this path never
        /// runs validation, and the message list is not touched.
        /// </summary>
        public Boolean SaveRow(dstEmployeeBFNI.tblEmployeeBFNIRow vdrEmployeeBFNI, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnOK = true;
            clsDALEmployeeBFNI objDALEmployeeBFNI = new clsDALEmployeeBFNI();

            try
            {
                // For example, a key of 15 updates row 15, while a key of 0 inserts a new row and
                // returns its key through rintPKRowJustInserted.
                if (vdrEmployeeBFNI.lngPKEmployeeBFNI > 0) // Exisitng Row
                {
                    blnOK = objDALEmployeeBFNI.UpdateRow(vdrEmployeeBFNI);
                }
                else // New Row
                {
                    blnOK = objDALEmployeeBFNI.InsertRow(vdrEmployeeBFNI, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException SQLExcep)
            {
                // Something has gone wrong - database error
                blnOK = false;
                throw SQLExcep; // rethrow to enable higher levels to process it
            }
            catch (Exception Excp)
            {
                // Something has gone wrong - not database error
                blnOK = false;
                throw Excp; // rethrow to enable higher levels to process it
            }
            return blnOK;
        } // end SaveRow
        /// <summary>
        /// Transactional version of SaveRow with the same key rule and no validation; the caller
        /// owns the connection and transaction.
        /// </summary>
        public Boolean SaveRow(dstEmployeeBFNI.tblEmployeeBFNIRow vdrEmployeeBFNI, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnOK = true;
            clsDALEmployeeBFNI objDALEmployeeBFNI = new clsDALEmployeeBFNI();

            try
            {
                if (vdrEmployeeBFNI.lngPKEmployeeBFNI > 0) // Exisitng Row
                {
                    blnOK = objDALEmployeeBFNI.UpdateRow(vdrEmployeeBFNI, ref rcnn, ref rtrn);
                }
                else // New Row
                {
                    blnOK = objDALEmployeeBFNI.InsertRow(vdrEmployeeBFNI, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException SQLExcep)
            {
                // Something has gone wrong - database error
                blnOK = false;
                throw SQLExcep; // rethrow to enable higher levels to process it
            }
            catch (Exception Excp)
            {
                // Something has gone wrong - not database error
                blnOK = false;
                throw Excp; // rethrow to enable higher levels to process it
            }
            return blnOK;
        } // end SaveRow
        /// <summary>
        /// Loads the rows that belong to one employee key.
        /// </summary>
        public Boolean GetRowsByFKEmployee(int vintFK, ref dstEmployeeBFNI.tblEmployeeBFNIDataTable rdtEmployeeBFNI)
        {
            bool blnOK = true;
            clsDALEmployeeBFNI objDALEmployeeBFNI = new clsDALEmployeeBFNI();

            try
            {
                blnOK = objDALEmployeeBFNI.SelectByFKEmployee(vintFK, ref rdtEmployeeBFNI);
            }
            catch (SqlException SQLExcep)
            {
                // Something has gone wrong - database error
                blnOK = false;
                throw SQLExcep; // rethrow to enable higher levels to process it
            }
            catch (Exception Excp)
            {
                // Something has gone wrong - not database error
                blnOK = false;
                throw Excp; // rethrow to enable higher levels to process it
            }
            return blnOK;
        } // end GetRowsByFKEmployee
        /// <summary>
        /// Loads the rows that refer to one national-insurance code key.
        /// </summary>
        public Boolean GetRowsByFKLUNICode(int vintFK, ref dstEmployeeBFNI.tblEmployeeBFNIDataTable rdtEmployeeBFNI)
        {
            bool blnOK = true;
            clsDALEmployeeBFNI objDALEmployeeBFNI = new clsDALEmployeeBFNI();

            try
            {
                blnOK = objDALEmployeeBFNI.SelectByFKLUNICode(vintFK, ref rdtEmployeeBFNI);
            }
            catch (SqlException SQLExcep)
            {
                // Something has gone wrong - database error
                blnOK = false;
                throw SQLExcep; // rethrow to enable higher levels to process it
            }
            catch (Exception Excp)
            {
                // Something has gone wrong - not database error
                blnOK = false;
                throw Excp; // rethrow to enable higher levels to process it
            }
            return blnOK;
        } // end GetRowsByFKLUNICode
        /// <summary>
        /// Deletes every row that belongs to the given employee key.
        /// </summary>
        public Boolean DeleteRowsByFKEmployee(int vintFK)
        {
            bool blnOK = true;
            clsDALEmployeeBFNI objDALEmployeeBFNI = new clsDALEmployeeBFNI();

            try
            {
                blnOK = objDALEmployeeBFNI.DeleteByFKEmployee(vintFK);
            }
            catch (SqlException SQLExcep)
            {
                // Something has gone wrong - database error
                blnOK = false;
                throw SQLExcep; // rethrow to enable higher levels to process it
            }
            catch (Exception Excp)
            {
                // Something has gone wrong - not database error
                blnOK = false;
                throw Excp; // rethrow to enable higher levels to process it
            }
            return blnOK;
        } // end DeleteRowsByFKEmployee
        /// <summary>
        /// Deletes every row that refers to the given national-insurance code key.
        /// </summary>
        public Boolean DeleteRowsByFKLUNICode(int vintFK)
        {
            bool blnOK = true;
            clsDALEmployeeBFNI objDALEmployeeBFNI = new clsDALEmployeeBFNI();

            try
            {
                blnOK = objDALEmployeeBFNI.DeleteByFKLUNICode(vintFK);
            }
            catch (SqlException SQLExcep)
            {
                // Something has gone wrong - database error
                blnOK = false;
                throw SQLExcep; // rethrow to enable higher levels to process it
            }
            catch (Exception Excp)
            {
                // Something has gone wrong - not database error
                blnOK = false;
                throw Excp; // rethrow to enable higher levels to process it
            }
            return blnOK;
        } // end DeleteRowsByFKLUNICode

    }
}
