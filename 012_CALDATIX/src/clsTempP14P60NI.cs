/*
 * Pass-through business layer for TempP14P60NI rows: every method builds its own
 * clsDALTempP14P60NI, forwards the arguments, and returns that layer's boolean. InsertRow and
 * UpdateRow consult clsTempP14P60NIValidate first and call the data layer only when it returns
 * true, while SaveRow routes on lngPKTempP14P60NI without validating. Overloads with SqlConnection
 * and SqlTransaction pass the caller's pair on by ref and never commit or roll back. Rows can be
 * read or deleted by primary key, in bulk, or by the Employee, Company and User foreign keys, and
 * every exception is rethrown.
 */
using System;
using System.Collections.Generic;

using System.Data.SqlClient;

using BELNETIX;
 
 
namespace CALDATIX
{
    public class clsTempP14P60NI
    {
        /// <summary>
        /// Fetches one row by primary key through SelectRow into the caller's table, which is
        /// passed by ref.
        /// </summary>
        public bool GetTempP14P60NIRow(int vintPK, ref dstTempP14P60NI.tblTempP14P60NIDataTable rdtTempP14P60NI)
        {
            bool isOk = true;
            // A fresh data-layer object is made for each call. The class keeps no fields, so calls
            // are independent of each other.
            clsDALTempP14P60NI objDALTempP14P60NI = new clsDALTempP14P60NI();
            
            try
            {
                isOk = objDALTempP14P60NI.SelectRow(vintPK, ref rdtTempP14P60NI);
            }
            catch (SqlException expSql)
            {
                // Errors surface as exceptions rather than a false result: a SqlException is
                // rethrown here and everything else in the next catch.
                isOk = false;
                throw expSql;
            }
            catch (Exception exp)
            {
                isOk = false;
                throw exp;
            }

            // The returned flag is SelectRow's own result.
            return isOk;
        }

        /// <summary>
        /// Loads the rows that the data layer's SelectRows returns into the caller's table. No
        /// filtering is done here.
        /// </summary>
        public bool GetTempP14P60NIRows(ref dstTempP14P60NI.tblTempP14P60NIDataTable rdtTempP14P60NI)
        {
            bool isOk = true;
            clsDALTempP14P60NI objDALTempP14P60NI = new clsDALTempP14P60NI();

            try
            {
               isOk = objDALTempP14P60NI.SelectRows(ref rdtTempP14P60NI);
            }
            catch (SqlException expSql)
            {
                isOk = false;
                throw expSql;
            }
            catch (Exception exp)
            {
                isOk = false;
                throw exp;
            }

            return isOk;
        }

        /// <summary>
        /// Removes the row with key vintPK through DeleteRow and reports the data layer's answer.
        /// </summary>
        public bool DeleteTempP14P60NIRow(int vintPK)
        {
            bool isOk = true;
            clsDALTempP14P60NI objDALTempP14P60NI = new clsDALTempP14P60NI();

            try
            {
                isOk = objDALTempP14P60NI.DeleteRow(vintPK);
            }
            catch (SqlException expSql)
            {
                isOk = false;
                throw expSql;
            }
            catch (Exception exp)
            {
                isOk = false;
                throw exp;
            }

            return isOk;
        }

        /// <summary>
        /// DeleteRows takes no arguments, so what it removes is decided entirely in the data layer.
        /// </summary>
        public bool DeleteTempP14P60NIRows()
        {
            bool isOk = true;
            clsDALTempP14P60NI objDALTempP14P60NI = new clsDALTempP14P60NI();

            try
            {
                isOk = objDALTempP14P60NI.DeleteRows();
            }
            catch (SqlException expSql)
            {
                isOk = false;
                throw expSql;
            }
            catch (Exception exp)
            {
                isOk = false;
                throw exp;
            }

            return isOk;
        }

        // Insert/Update
        public bool InsertRow(dstTempP14P60NI.tblTempP14P60NIRow vdrTempP14P60NI, ref int rintPKRowJustInserted,
                              ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Validates, then inserts. ValidateTempP14P60NI gets the row and the caller's message
            // list, and only a true answer lets InsertRow run; the new key then comes back in
            // rintPKRowJustInserted.
            bool isOk = true;

            clsDALTempP14P60NI objDALTempP14P60NI = new clsDALTempP14P60NI();
            clsTempP14P60NIValidate objTempP14P60NIValidate = new clsTempP14P60NIValidate();

            try
            {
                // Validate Table
                if (objTempP14P60NIValidate.ValidateTempP14P60NI(vdrTempP14P60NI, ref rlsBLLMessage))
                {
                    isOk = objDALTempP14P60NI.InsertRow(vdrTempP14P60NI, ref  rintPKRowJustInserted);
                }
                else
                {
                    // When validation says no, the data layer is skipped and rintPKRowJustInserted
                    // keeps the caller's value. The caller then inspects rlsBLLMessage, the list
                    // the validator was given.
                    isOk = false;
                }
            }
            catch (SqlException expSql)
            {
                isOk = false;
                throw expSql;
            }
            catch (Exception exp)
            {
                isOk = false;
                throw exp;
            }

            return isOk;
        }

        public bool InsertRow(dstTempP14P60NI.tblTempP14P60NIRow vdrTempP14P60NI, ref int rintPKRowJustInserted,
                              ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Transactional insert with the same checks as above. The caller's connection and
            // transaction travel by ref to InsertRow, so this insert can share a transaction with
            // other calls; this method neither commits nor rolls back.
            bool isOk = true;

            clsDALTempP14P60NI objDALTempP14P60NI = new clsDALTempP14P60NI();
            clsTempP14P60NIValidate objTempP14P60NIValidate = new clsTempP14P60NIValidate();

            try
            {
                // Validate Table
                if (objTempP14P60NIValidate.ValidateTempP14P60NI(vdrTempP14P60NI, ref rlsBLLMessage))
                {
                    isOk = objDALTempP14P60NI.InsertRow(vdrTempP14P60NI, ref  rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    // Nothing is sent on the caller's connection when validation fails, so this
                    // call leaves their transaction unaffected.
                    isOk = false;
                }
            }
            catch (SqlException expSql)
            {
                isOk = false;
                throw expSql;
            }
            catch (Exception exp)
            {
                isOk = false;
                throw exp;
            }

            return isOk;
        }

        public bool UpdateRow(dstTempP14P60NI.tblTempP14P60NIRow vdrTempP14P60NI, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Validates, then updates through UpdateRow. A false from the validator returns false
            // without touching the data layer.
            bool isOk = true;
            clsDALTempP14P60NI objDALTempP14P60NI = new clsDALTempP14P60NI();
            clsTempP14P60NIValidate objTempP14P60NIValidate = new clsTempP14P60NIValidate();

            try
            {
                // Validate Table
                if (objTempP14P60NIValidate.ValidateTempP14P60NI(vdrTempP14P60NI, ref rlsBLLMessage))
                {
                    // The flag returned is UpdateRow's own result; a failed validation never
                    // reaches this line.
                    isOk = objDALTempP14P60NI.UpdateRow(vdrTempP14P60NI);
                }
                else
                {
                    isOk = false;
                }
            }
            catch (SqlException expSql)
            {
                isOk = false;
                throw expSql;
            }
            catch (Exception exp)
            {
                isOk = false;
                throw exp;
            }

            return isOk;
        }

        public bool UpdateRow(dstTempP14P60NI.tblTempP14P60NIRow vdrTempP14P60NI, ref List<clsBLLMessage> rlsBLLMessage,
                              ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Update inside the caller's transaction: after validation, the connection and
            // transaction are handed to UpdateRow by ref.
            bool isOk = true;
            clsDALTempP14P60NI objDALTempP14P60NI = new clsDALTempP14P60NI();
            clsTempP14P60NIValidate objTempP14P60NIValidate = new clsTempP14P60NIValidate();

            try
            {
                // Validate Table
                if (objTempP14P60NIValidate.ValidateTempP14P60NI(vdrTempP14P60NI, ref rlsBLLMessage))
                {
                    isOk = objDALTempP14P60NI.UpdateRow(vdrTempP14P60NI, ref rcnn, ref rtrn);
                }
                else
                {
                    isOk = false;
                }
            }
            catch (SqlException expSql)
            {
                isOk = false;
                throw expSql;
            }
            catch (Exception exp)
            {
                isOk = false;
                throw exp;
            }

            return isOk;
        }

        // Save
        public bool SaveRow(dstTempP14P60NI.tblTempP14P60NIRow vdrTempP14P60NI, ref int rintPKRowJustInserted,
                            ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Routes on the key, with no validation. A lngPKTempP14P60NI of 5 updates the existing
            // row, while 0 or below inserts and fills rintPKRowJustInserted.
            bool isOk = true;
            clsDALTempP14P60NI objDALTempP14P60NI = new clsDALTempP14P60NI();

            try
            {
                if (vdrTempP14P60NI.lngPKTempP14P60NI > 0)
                {
                    // rintPKRowJustInserted is left as passed in on this path, so it holds a new
                    // key only after an insert.
                    isOk = objDALTempP14P60NI.UpdateRow(vdrTempP14P60NI);
                }
                else
                {
                    isOk = objDALTempP14P60NI.InsertRow(vdrTempP14P60NI, ref  rintPKRowJustInserted);
                }
            }
            catch (SqlException expSql)
            {
                isOk = false;
                throw expSql;
            }
            catch (Exception exp)
            {
                isOk = false;
                throw exp;
            }

            return isOk;
        }

        public bool SaveRow(dstTempP14P60NI.tblTempP14P60NIRow vdrTempP14P60NI, ref int rintPKRowJustInserted,
                            ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Uses the same routing on lngPKTempP14P60NI as above, with the caller's connection
            // and transaction given to whichever data-layer call runs.
            bool isOk = true;
            clsDALTempP14P60NI objDALTempP14P60NI = new clsDALTempP14P60NI();

            try
            {
                if (vdrTempP14P60NI.lngPKTempP14P60NI > 0)
                {
                    isOk = objDALTempP14P60NI.UpdateRow(vdrTempP14P60NI, ref rcnn, ref rtrn);
                }
                else
                {
                    // The insert inside the caller's transaction receives rintPKRowJustInserted by
                    // ref, as the non-transactional insert does.
                    isOk = objDALTempP14P60NI.InsertRow(vdrTempP14P60NI, ref  rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException expSql)
            {
                isOk = false;
                throw expSql;
            }
            catch (Exception exp)
            {
                isOk = false;
                throw exp;
            }

            return isOk;
        }

        // Foreign Keys
        public bool GetRowsByFKEmployee(int vintFK, ref dstTempP14P60NI.tblTempP14P60NIDataTable rdtTempP14P60NI)
        {
            // Employee foreign key lookup: vintFK and the caller's table go to SelectByFKEmployee.
            bool isOk = true;
            clsDALTempP14P60NI objDALTempP14P60NI = new clsDALTempP14P60NI();

            try
            {
                isOk = objDALTempP14P60NI.SelectByFKEmployee(vintFK, ref rdtTempP14P60NI);
            }
            catch (SqlException expSql)
            {
                // An exception from the lookup reaches the caller as an exception, not as a false
                // return.
                isOk = false;
                throw expSql;
            }
            catch (Exception exp)
            {
                isOk = false;
                throw exp;
            }

            return isOk;
        }

        public bool GetRowsByFKCompany(int vintFK, ref dstTempP14P60NI.tblTempP14P60NIDataTable rdtTempP14P60NI)
        {
            // Company foreign key lookup through SelectByFKCompany, filling the caller's table.
            bool isOk = true;
            clsDALTempP14P60NI objDALTempP14P60NI = new clsDALTempP14P60NI();

            try
            {
                isOk = objDALTempP14P60NI.SelectByFKCompany(vintFK, ref rdtTempP14P60NI);
            }
            catch (SqlException expSql)
            {
                isOk = false;
                throw expSql;
            }
            catch (Exception exp)
            {
                isOk = false;
                throw exp;
            }

            return isOk;
        }

        public bool GetRowsByFKUser(int vintFK, ref dstTempP14P60NI.tblTempP14P60NIDataTable rdtTempP14P60NI)
        {
            // User foreign key lookup through SelectByFKUser, again filling the caller's table.
            bool isOk = true;
            clsDALTempP14P60NI objDALTempP14P60NI = new clsDALTempP14P60NI();

            try
            {
                isOk = objDALTempP14P60NI.SelectByFKUser(vintFK, ref rdtTempP14P60NI);
            }
            catch (SqlException expSql)
            {
                isOk = false;
                throw expSql;
            }
            catch (Exception exp)
            {
                isOk = false;
                throw exp;
            }

            return isOk;
        }

        public bool DeleteRowsByFKEmployee(int vintFK)
        {
            // Removes the rows the data layer ties to the given Employee key through
            // DeleteByFKEmployee. No validation runs first.
            bool isOk = true;
            clsDALTempP14P60NI objDALTempP14P60NI = new clsDALTempP14P60NI();

            try
            {
                isOk = objDALTempP14P60NI.DeleteByFKEmployee(vintFK);
            }
            catch (SqlException expSql)
            {
                isOk = false;
                throw expSql;
            }
            catch (Exception exp)
            {
                isOk = false;
                throw exp;
            }

            return isOk;
        }

        public bool DeleteRowsByFKCompany(int vintFK)
        {
            // Works the same way as the delete above, keyed here on Company through
            // DeleteByFKCompany.
            bool isOk = true;
            clsDALTempP14P60NI objDALTempP14P60NI = new clsDALTempP14P60NI();

            try
            {
                isOk = objDALTempP14P60NI.DeleteByFKCompany(vintFK);
            }
            catch (SqlException expSql)
            {
                isOk = false;
                throw expSql;
            }
            catch (Exception exp)
            {
                isOk = false;
                throw exp;
            }

            return isOk;
        }

        public bool DeleteRowsByFKUser(int vintFK)
        {
            // Deletes by the User foreign key through DeleteByFKUser.
            bool isOk = true;
            clsDALTempP14P60NI objDALTempP14P60NI = new clsDALTempP14P60NI();

            try
            {
                isOk = objDALTempP14P60NI.DeleteByFKUser(vintFK);
            }
            catch (SqlException expSql)
            {
                isOk = false;
                throw expSql;
            }
            catch (Exception exp)
            {
                isOk = false;
                throw exp;
            }

            // True means DeleteByFKUser reported success. A SqlException or any other error is
            // rethrown above rather than returned.
            return isOk;
        }

    }
}
