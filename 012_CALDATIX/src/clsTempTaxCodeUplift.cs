/*
 * Business-layer pass-through for temp tax code uplift rows. Every method makes its own
 * clsDALTempTaxCodeUplift, calls one DAL method and returns that method's bool, so calls need no
 * set-up and share no fields. InsertRow and UpdateRow make the DAL call depend on
 * clsTempTaxCodeUpliftValidate, which receives the caller's message list. SaveRow chooses update
 * or insert from lngPKTempTaxCodeUplift and goes to the DAL directly. Two further methods read and
 * delete rows by a company foreign key. Transactional overloads forward the caller's SqlConnection
 * and SqlTransaction by ref and leave commit and rollback to the caller.
 */
using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using BELNETIX;

namespace CALDATIX
{
    public class clsTempTaxCodeUplift
    {
        /// <summary>
        /// Single-row read. vintPK and the typed table go to the DAL's SelectRow, and results are
        /// read back from the table the caller passed by ref.
        /// </summary>
        public bool GetTempTaxCodeUpliftRow(int vintPK, ref BELNETIX.dstTempTaxCodeUplift.tblTempTaxCodeUpliftDataTable rdtTempTaxCodeUplift)
        {
            bool blnResult = true;
            // One DAL instance per call, since the class holds no fields.
            clsDALTempTaxCodeUplift objDALTempTaxCodeUplift = new clsDALTempTaxCodeUplift();
            try
            {
                blnResult = objDALTempTaxCodeUplift.SelectRow(vintPK, ref rdtTempTaxCodeUplift);
            }
            catch (SqlException objError)
            {
                blnResult = false;
                // Rethrowing means a failed query surfaces as an exception, never as false. The
                // SqlException clause must come before the catch-all, because the reverse order
                // does not compile.
                throw objError;
            }
            catch (Exception objError)
            {
                blnResult = false;
                throw objError;
            }
            
            return blnResult;
        }

        /// <summary>
        /// Reads with no key through the DAL's SelectRows into the ref table, and returns
        /// SelectRows' bool.
        /// </summary>
        public bool GetTempTaxCodeUpliftRows(ref BELNETIX.dstTempTaxCodeUplift.tblTempTaxCodeUpliftDataTable rdtTempTaxCodeUplift)
        {
            bool blnResult = true;
            clsDALTempTaxCodeUplift objDALTempTaxCodeUplift = new clsDALTempTaxCodeUplift();
            try
            {
                blnResult = objDALTempTaxCodeUplift.SelectRows(ref rdtTempTaxCodeUplift);
            }
            catch (SqlException objError)
            {
                blnResult = false;
                throw objError;
            }
            catch (Exception objError)
            {
                blnResult = false;
                throw objError;
            }
            
            return blnResult;
        }

        /// <summary>
        /// Key delete with no validation. The bool comes from the DAL.
        /// </summary>
        public bool DeleteTempTaxCodeUpliftRow(int vintPK)
        {
            bool blnResult = true;
            clsDALTempTaxCodeUplift objDALTempTaxCodeUplift = new clsDALTempTaxCodeUplift();
            try
            {
                blnResult = objDALTempTaxCodeUplift.DeleteRow(vintPK);
            }
            catch (SqlException objError)
            {
                blnResult = false;
                throw objError;
            }
            catch (Exception objError)
            {
                blnResult = false;
                throw objError;
            }

            return blnResult;
        }

        /// <summary>
        /// Forwards to the DAL's DeleteRows with no argument, so what it removes is set entirely by
        /// that method.
        /// </summary>
        public bool DeleteTempTaxCodeUpliftRows()
        {
            bool blnResult = true;
            clsDALTempTaxCodeUplift objDALTempTaxCodeUplift = new clsDALTempTaxCodeUplift();
            try
            {
                blnResult = objDALTempTaxCodeUplift.DeleteRows();
            }
            catch (SqlException objError)
            {
                blnResult = false;
                throw objError;
            }
            catch (Exception objError)
            {
                blnResult = false;
                throw objError;
            }

            return blnResult;
        }

        /// <summary>
        /// Validated insert. A false with no exception comes either from the validator or from the
        /// DAL's InsertRow. The validator always runs first and receives rlsBLLMessage.
        /// </summary>
        public bool InsertRow(BELNETIX.dstTempTaxCodeUplift.tblTempTaxCodeUpliftRow vdrTempTaxCodeUplift, ref int rintPKRowJustInserted,
                              ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnResult = true;
            clsDALTempTaxCodeUplift objDALTempTaxCodeUplift = new clsDALTempTaxCodeUplift();
            clsTempTaxCodeUpliftValidate objTempTaxCodeUpliftValidate = new clsTempTaxCodeUpliftValidate();

            try
            {
                // When validation fails the DAL is skipped, so nothing is written and
                // rintPKRowJustInserted is left as the caller set it.
                if (objTempTaxCodeUpliftValidate.ValidateTempTaxCodeUplift(vdrTempTaxCodeUplift, ref rlsBLLMessage) == true)
                {
                    blnResult = objDALTempTaxCodeUplift.InsertRow(vdrTempTaxCodeUplift, ref rintPKRowJustInserted);
                }
                else
                {
                    blnResult = false;
                }
            }
            catch (SqlException objError)
            {
                blnResult = false;
                throw objError;
            }
            catch (Exception objError)
            {
                blnResult = false;
                throw objError;
            }
            
            return blnResult;
        }

        /// <summary>
        /// Transactional insert. Validation still runs first, and on failure false comes back with
        /// the caller's transaction still open, for the caller to roll back or carry on.
        /// </summary>
        public bool InsertRow(BELNETIX.dstTempTaxCodeUplift.tblTempTaxCodeUpliftRow vdrTempTaxCodeUplift, ref int rintPKRowJustInserted, 
                              ref List<clsBLLMessage> rlsBLLMessage,
                              ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnResult = true;
            clsDALTempTaxCodeUplift objDALTempTaxCodeUplift = new clsDALTempTaxCodeUplift();
            clsTempTaxCodeUpliftValidate objTempTaxCodeUpliftValidate = new clsTempTaxCodeUpliftValidate();

            try
            {
                if (objTempTaxCodeUpliftValidate.ValidateTempTaxCodeUplift(vdrTempTaxCodeUplift, ref rlsBLLMessage) == true)
                {
                    // The connection and transaction go on by ref, unchanged by this class.
                    blnResult = objDALTempTaxCodeUplift.InsertRow(vdrTempTaxCodeUplift, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnResult = false;
                }
            }
            catch (SqlException objError)
            {
                blnResult = false;
                throw objError;
            }
            catch (Exception objError)
            {
                blnResult = false;
                throw objError;
            }

            return blnResult;
        }

        /// <summary>
        /// Validated update. The row carries its own key, so no key argument is needed.
        /// </summary>
        public bool UpdateRow(BELNETIX.dstTempTaxCodeUplift.tblTempTaxCodeUpliftRow vdrTempTaxCodeUplift, 
                              ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnResult = true;
            clsDALTempTaxCodeUplift objDALTempTaxCodeUplift = new clsDALTempTaxCodeUplift();
            clsTempTaxCodeUpliftValidate objTempTaxCodeUpliftValidate = new clsTempTaxCodeUpliftValidate();

            try
            {
                if (objTempTaxCodeUpliftValidate.ValidateTempTaxCodeUplift(vdrTempTaxCodeUplift, ref rlsBLLMessage) == true)
                {
                    blnResult = objDALTempTaxCodeUplift.UpdateRow(vdrTempTaxCodeUplift);
                }
                else
                {
                    // A rejected row gives false here, and the DAL's UpdateRow is never called.
                    blnResult = false;
                }
            }
            catch (SqlException objError)
            {
                blnResult = false;
                throw objError;
            }
            catch (Exception objError)
            {
                blnResult = false;
                throw objError;
            }

            return blnResult;
        }

        /// <summary>
        /// Transactional update. The connection and transaction pass through by ref, and this class
        /// neither commits nor rolls back.
        /// </summary>
        public bool UpdateRow(BELNETIX.dstTempTaxCodeUplift.tblTempTaxCodeUpliftRow vdrTempTaxCodeUplift, 
                              ref List<clsBLLMessage> rlsBLLMessage,
                              ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnResult = true;
            clsDALTempTaxCodeUplift objDALTempTaxCodeUplift = new clsDALTempTaxCodeUplift();
            clsTempTaxCodeUpliftValidate objTempTaxCodeUpliftValidate = new clsTempTaxCodeUpliftValidate();

            try
            {
                if (objTempTaxCodeUpliftValidate.ValidateTempTaxCodeUplift(vdrTempTaxCodeUplift, ref rlsBLLMessage) == true)
                {
                    blnResult = objDALTempTaxCodeUplift.UpdateRow(vdrTempTaxCodeUplift, ref rcnn, ref rtrn);
                }
                else
                {
                    blnResult = false;
                }
            }
            catch (SqlException objError)
            {
                blnResult = false;
                throw objError;
            }
            catch (Exception objError)
            {
                blnResult = false;
                throw objError;
            }

            return blnResult;
        }

        /// <summary>
        /// Save without validation: the key picks the DAL's UpdateRow or InsertRow, and no
        /// clsTempTaxCodeUpliftValidate is created on this path.
        /// </summary>
        public bool SaveRow(BELNETIX.dstTempTaxCodeUplift.tblTempTaxCodeUpliftRow vdrTempTaxCodeUplift, ref int rintPKRowJustInserted, 
                            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnResult = true;
            clsDALTempTaxCodeUplift objDALTempTaxCodeUplift = new clsDALTempTaxCodeUplift();

            try
            {
                // Example: lngPKTempTaxCodeUplift 7 sends the row to UpdateRow. Zero or a negative
                // value inserts instead, with rintPKRowJustInserted handed to the DAL by ref.
                if (vdrTempTaxCodeUplift.lngPKTempTaxCodeUplift > 0)
                {
                    blnResult = objDALTempTaxCodeUplift.UpdateRow(vdrTempTaxCodeUplift);
                }
                else
                {
                    blnResult = objDALTempTaxCodeUplift.InsertRow(vdrTempTaxCodeUplift, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException objError)
            {
                blnResult = false;
                throw objError;
            }
            catch (Exception objError)
            {
                blnResult = false;
                throw objError;
            }
            
            return blnResult;
        }

        /// <summary>
        /// Transactional save with the same positive-key rule. Whichever DAL call runs gets the
        /// caller's connection and transaction.
        /// </summary>
        public bool SaveRow(BELNETIX.dstTempTaxCodeUplift.tblTempTaxCodeUpliftRow vdrTempTaxCodeUplift, ref int rintPKRowJustInserted,
                            ref List<clsBLLMessage> rlsBLLMessage,
                            ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnResult = true;
            clsDALTempTaxCodeUplift objDALTempTaxCodeUplift = new clsDALTempTaxCodeUplift();

            try
            {
                if (vdrTempTaxCodeUplift.lngPKTempTaxCodeUplift > 0)
                {
                    blnResult = objDALTempTaxCodeUplift.UpdateRow(vdrTempTaxCodeUplift, ref rcnn, ref rtrn);
                }
                else
                {
                    blnResult = objDALTempTaxCodeUplift.InsertRow(vdrTempTaxCodeUplift, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException objError)
            {
                blnResult = false;
                throw objError;
            }
            catch (Exception objError)
            {
                blnResult = false;
                throw objError;
            }

            return blnResult;
        }

        /// <summary>
        /// Reads the rows for company foreign key vintFK through the DAL's SelectByFKCompany into
        /// the ref table, returning that method's bool.
        /// </summary>
        public bool GetRowsByFKCompany(int vintFK, ref BELNETIX.dstTempTaxCodeUplift.tblTempTaxCodeUpliftDataTable rdtTempTaxCodeUplift)
        {
            bool blnResult = true;
            clsDALTempTaxCodeUplift objDALTempTaxCodeUplift = new clsDALTempTaxCodeUplift();
            try
            {
                blnResult = objDALTempTaxCodeUplift.SelectByFKCompany(vintFK, ref rdtTempTaxCodeUplift);
            }
            catch (SqlException objError)
            {
                blnResult = false;
                throw objError;
            }
            catch (Exception objError)
            {
                blnResult = false;
                throw objError;
            }
            
            return blnResult;
        }

        /// <summary>
        /// Deletes by company foreign key through the DAL's DeleteByFKCompany. There is no
        /// validation, and no connection or transaction is passed in.
        /// </summary>
        public bool DeleteRowsByFKCompany(int vintFK)
        {
            bool blnResult = true;
            clsDALTempTaxCodeUplift objDALTempTaxCodeUplift = new clsDALTempTaxCodeUplift();
            try
            {
                blnResult = objDALTempTaxCodeUplift.DeleteByFKCompany(vintFK);
            }
            catch (SqlException objError)
            {
                blnResult = false;
                throw objError;
            }
            catch (Exception objError)
            {
                blnResult = false;
                throw objError;
            }
            
            // The bool comes only from DeleteByFKCompany, and a database error arrives as an
            // exception instead.
            return blnResult;
        }

    }
}
