using System;
using System.Collections.Generic;
using BELNETIX;

namespace CALDATIX
{
    /// <summary>
    /// Business layer for tblLUAEOIssuingBody. Every method creates a new data layer object per
    /// call and keeps no state between calls, so one instance can be shared. A false return means
    /// only that validation failed; database and other errors always reach the caller as
    /// exceptions.
    /// </summary>
    public class clsLUAEOIssuingBody
    {
        /// <summary>
        /// Calls a data layer class method to select one row in tblLUAEOIssuingBody.
        /// </summary>
        /// <param name="vintPK">Integer for the single PK value in tblLUAEOIssuingBody for which it should try to get details from the database.</param>
        /// <param name="rdtLUAEOIssuingBody">This is the tblLUAEOIssuingBody local data table that should be updated by the data layer method</param>
        /// <returns>True if all goes well. Errors are thrown.</returns>
        public bool GetLUAEOIssuingBodyRow(int vintPK, ref dstLUAEOIssuingBody.tblLUAEOIssuingBodyDataTable rdtLUAEOIssuingBody)
        {
            // Starts true so that a data layer call returning normally decides the result by its
            // own return value.
            bool blnRetVal = true;
            clsDALLUAEOIssuingBody objLUAEOIssuingBody = new clsDALLUAEOIssuingBody();
            try
            {
                // The caller's table is passed by ref, so the data layer may fill it or replace
                // it. The caller should read the table only after this returns true.
                blnRetVal = objLUAEOIssuingBody.SelectRow(vintPK, ref rdtLUAEOIssuingBody);

            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                // Setting false has no effect on the caller because the exception is rethrown
                // straight after. The return value is never seen when an error occurs.
                blnRetVal = false;
                throw SQLex;
            }
            catch (System.Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;

        }

        /// <summary>
        /// Calls a data layer class method to select all rows in tblLUAEOIssuingBody.
        /// </summary>
        /// <param name="rdtLUAEOIssuingBody">This is the tblLUAEOIssuingBody local data table that should be updated by the data layer method</param>
        /// <returns>True if all goes well. Errors are thrown.</returns>
        public bool GetLUAEOIssuingBodyRows(ref dstLUAEOIssuingBody.tblLUAEOIssuingBodyDataTable rdtLUAEOIssuingBody)
        {
            bool blnRetVal = true;
            clsDALLUAEOIssuingBody objLUAEOIssuingBody = new clsDALLUAEOIssuingBody();
            try
            {
                // Selects all rows with no filter. On an empty table the caller gets an empty
                // DataTable, not null, if the data layer behaves like the single-row select.
                blnRetVal = objLUAEOIssuingBody.SelectRows(ref rdtLUAEOIssuingBody);

            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnRetVal = false;
                throw SQLex;
            }
            catch (System.Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;

        }

        /// <summary>
        /// Public method to delete one row from tblLUAEOIssuingBody. This method calls a Data Access Layer method that actually does the deletion.
        /// </summary>
        /// <param name="vintPK">Integer that represents the PK value in tblLUAEOIssuingBody for which method should try to delete a row</param>
        /// <returns>True if no problems occur. Errors are thrown.</returns>
        public bool DeleteLUAEOIssuingBodyRow(int vintPK)
        {
            // The delete goes straight to the data layer with no validation and no check that the
            // PK exists. Whether a missing PK gives false or a quiet success depends on the data
            // layer.
            bool blnRetVal = true;
            clsDALLUAEOIssuingBody objLUAEOIssuingBody = new clsDALLUAEOIssuingBody();
            try
            {
                // A delete that fails because other tables still refer to this row surfaces here
                // as a SqlException and is rethrown.
                blnRetVal = objLUAEOIssuingBody.DeleteRow(vintPK);

            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnRetVal = false;
                throw SQLex;
            }
            catch (System.Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Public method to delete all rows from tblLUAEOIssuingBody. 
        /// </summary>
        /// <returns>True if no problems occur. Errors are thrown.</returns>
        public bool DeleteLUAEOIssuingBodyRows()
        {
            // Removes every row in tblLUAEOIssuingBody with no filter and no confirmation. Callers
            // must guard this themselves.
            bool blnRetVal = true;
            clsDALLUAEOIssuingBody objLUAEOIssuingBody = new clsDALLUAEOIssuingBody();
            try
            {
                blnRetVal = objLUAEOIssuingBody.DeleteRows();

            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnRetVal = false;
                throw SQLex;
            }
            catch (System.Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Public method to insert new data to tblLUAEOIssuingBody. This method validates and submits the data in the datarow passed into it. If validation passes, the method calls a Data Access Layer method to insert the data.
        /// </summary>
        /// <param name="vdrLUAEOIssuingBody">This is the row from a DataTable object that has data in it. It is to be validated.</param>
        /// <param name="rintPKRowJustInserted">If validation passes this parameter is populated with the PK value</param>
        /// <param name="rlsBLLMessage">If validation fails this parameter is populated with one or many clsBLLMessage objects.</param>
        /// <returns>True if no problems occur. False if validation fails. Errors are thrown.</returns>
        public bool InsertRow(dstLUAEOIssuingBody.tblLUAEOIssuingBodyRow vdrLUAEOIssuingBody, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Insert path: validate first, then insert. The data layer is never reached when
            // validation fails, so no partial write happens on invalid input.
            bool blnRetVal = true;
            clsDALLUAEOIssuingBody objLUAEOIssuingBody = new clsDALLUAEOIssuingBody();
            // The validator adds its messages to the caller's list. It is a ref parameter, so the
            // caller should pass a list that already exists and clear it between attempts if old
            // messages must not build up.
            clsLUAEOIssuingBodyValidate objValidate = new clsLUAEOIssuingBodyValidate();
            try
            {
                // When this is false, rlsBLLMessage holds the reasons and rintPKRowJustInserted is
                // left as the caller passed it in.
                if (objValidate.ValidateLUAEOIssuingBody(vdrLUAEOIssuingBody, ref rlsBLLMessage) == true)
                {
                    // rintPKRowJustInserted is set by the data layer only on this path. Callers
                    // must not trust its value when the method returns false.
                    blnRetVal = objLUAEOIssuingBody.InsertRow(vdrLUAEOIssuingBody, ref rintPKRowJustInserted);
                }
                else
                {
                    blnRetVal = false;
                }


            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnRetVal = false;
                throw SQLex;
            }
            catch (System.Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Public method to insert new data to tblLUAEOIssuingBody WITHIN the BEGIN and COMMIT TRANSACTION statements. This method validates and submits the data in the datarow passed into it. If validation passes, the method calls a Data Access Layer method to insert the data.
        /// </summary>
        /// <param name="vdrLUAEOIssuingBody">This is the row from a DataTable object that has data in it. It is to be validated.</param>
        /// <param name="rintPKRowJustInserted">If validation passes this parameter is populated with the PK value</param>
        /// <param name="rlsBLLMessage">If validation fails this parameter is populated with one or many clsBLLMessage objects.</param>
        /// <param name="rcnn">Part of the TRANSACTION - AN SQLConnection object whose .BeginTransaction and .CommitTransaction methods will be called</param>
        /// <param name="rtrn">Part of the TRANSACTION - an SQLTransaction object which will be executed on the SQlConnection object</param>
        /// <returns>True if no problems occur. False if validation fails. Errors are thrown.</returns>
        public bool InsertRow(dstLUAEOIssuingBody.tblLUAEOIssuingBodyRow vdrLUAEOIssuingBody, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            // Same as the plain insert, but the write joins the caller's open transaction. The
            // caller owns the connection and the transaction and must commit or roll back. This
            // method does neither.
            bool blnRetVal = true;
            clsDALLUAEOIssuingBody objLUAEOIssuingBody = new clsDALLUAEOIssuingBody();
            clsLUAEOIssuingBodyValidate objValidate = new clsLUAEOIssuingBodyValidate();
            try
            {
                // Validation runs outside the database, so a validation failure leaves the
                // caller's transaction open and unchanged. The caller decides whether to roll
                // back.
                if (objValidate.ValidateLUAEOIssuingBody(vdrLUAEOIssuingBody, ref rlsBLLMessage) == true)
                {
                    // rcnn and rtrn are passed by ref down to the data layer, so any change it
                    // makes to those references is seen by the caller.
                    blnRetVal = objLUAEOIssuingBody.InsertRow(vdrLUAEOIssuingBody, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRetVal = false;
                }


            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnRetVal = false;
                throw SQLex;
            }
            catch (System.Exception ex)
            {
                // When an exception is rethrown, the transaction is still open. The caller must
                // roll it back before it reuses or disposes the connection.
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Public method to update data in tblLUAEOIssuingBody. This method validates and submits the data in the datarow passed into it. If validation passes, the method calls a Data Access Layer method to update the data for one row.
        /// </summary>
        /// <param name="vdrLUAEOIssuingBody">This is the row from a DataTable object that has data in it. It is to be validated.</param>
        /// <param name="rlsBLLMessage">If validation fails this parameter is populated with one or many clsBLLMessage objects.</param>
        /// <returns>True if no problems occur. False if validation fails. Errors are thrown.</returns>
        public bool UpdateRow(dstLUAEOIssuingBody.tblLUAEOIssuingBodyRow vdrLUAEOIssuingBody, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Update path: the row is validated before the data layer update. The row's PK picks
            // which database row changes.
            bool blnRetVal = true;
            clsDALLUAEOIssuingBody objLUAEOIssuingBody = new clsDALLUAEOIssuingBody();
            clsLUAEOIssuingBodyValidate objValidate = new clsLUAEOIssuingBodyValidate();
            try
            {
                if (objValidate.ValidateLUAEOIssuingBody(vdrLUAEOIssuingBody, ref rlsBLLMessage) == true)
                {
                    // The result depends on the data layer. If the PK is not found, no exception
                    // is raised here.
                    blnRetVal = objLUAEOIssuingBody.UpdateRow(vdrLUAEOIssuingBody);
                }
                else
                {
                    blnRetVal = false;
                }


            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnRetVal = false;
                throw SQLex;
            }
            catch (System.Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Public method to update data in tblLUAEOIssuingBody WITHIN the BEGIN and COMMIT TRANSACTION statements. This method validates and submits the data in the datarow passed into it. If validation passes, the method calls a Data Access Layer method to update the data for one row.
        /// </summary>
        /// <param name="vdrLUAEOIssuingBody">This is the row from a DataTable object that has data in it. It is to be validated.</param>
        /// <param name="rlsBLLMessage">If validation fails this parameter is populated with one or many clsBLLMessage objects.</param>
        /// <param name="rcnn">Part of the TRANSACTION - AN SQLConnection object whose .BeginTransaction and .CommitTransaction methods will be called</param>
        /// <param name="rtrn">Part of the TRANSACTION - an SQLTransaction object which will be executed on the SQlConnection object</param>
        /// <returns>True if no problems occur. False if validation fails. Errors are thrown.</returns>
        public bool UpdateRow(dstLUAEOIssuingBody.tblLUAEOIssuingBodyRow vdrLUAEOIssuingBody, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            // Transactional update. It has the same ownership rule as the transactional insert:
            // the caller begins, commits or rolls back the transaction.
            bool blnRetVal = true;
            clsDALLUAEOIssuingBody objLUAEOIssuingBody = new clsDALLUAEOIssuingBody();
            clsLUAEOIssuingBodyValidate objValidate = new clsLUAEOIssuingBodyValidate();
            try
            {
                if (objValidate.ValidateLUAEOIssuingBody(vdrLUAEOIssuingBody, ref rlsBLLMessage) == true)
                {
                    blnRetVal = objLUAEOIssuingBody.UpdateRow(vdrLUAEOIssuingBody, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRetVal = false;
                }


            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnRetVal = false;
                throw SQLex;
            }
            catch (System.Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Public method to save data to tblLUAEOIssuingBody. This method determines whether to call insert or update methods. It does not do any validation.
        /// </summary>
        /// <param name="vdrLUAEOIssuingBody">This is the row from a DataTable object that has data in it.</param>
        /// <param name="rintPKRowJustInserted">If a new row is inserted this parameter is populated with the PK value</param>
        /// <param name="rlsBLLMessage">List of clsBLLMessage objects; not changed by this method.</param>
        /// <returns>True if no problems occur. Errors are thrown.</returns>
        public bool SaveRow(dstLUAEOIssuingBody.tblLUAEOIssuingBodyRow vdrLUAEOIssuingBody, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Save differs from Insert and Update: it never validates and never adds to
            // rlsBLLMessage. Callers must validate first if they need the business rules enforced.
            bool blnRetVal = true;
            clsDALLUAEOIssuingBody objLUAEOIssuingBody = new clsDALLUAEOIssuingBody();
            try
            {
                // The PK decides the action. Any value above zero updates that row. Zero or a
                // negative value, such as a new DataRow's default or a temporary negative key,
                // inserts a row instead. For example, a PK of 5 updates row 5, and a PK of 0
                // inserts.
                if (vdrLUAEOIssuingBody.lngPKLUAEOIssuingBody > 0) //If it has a PK then it must exist and we can do an update
                {
                    blnRetVal = objLUAEOIssuingBody.UpdateRow(vdrLUAEOIssuingBody);
                        //Call method to save data 
                }
                else
                {//if does not have a PK then we are trying to insert a new row
                    // The new PK comes back only on this branch. After an update,
                    // rintPKRowJustInserted keeps the value the caller passed in.
                    blnRetVal = objLUAEOIssuingBody.InsertRow(vdrLUAEOIssuingBody, ref rintPKRowJustInserted); //Call method to insert new row
                }


            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnRetVal = false;
                throw SQLex;
            }
            catch (System.Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Public method to save data to tblLUAEOIssuingBody WITHIN the BEGIN and COMMIT TRANSACTION statements. This method determines whether to call insert or update methods. It does not do any validation.
        /// </summary>
        /// <param name="vdrLUAEOIssuingBody">This is the row from a DataTable object that has data in it.</param>
        /// <param name="rintPKRowJustInserted">If a new row is inserted this parameter is populated with the PK value</param>
        /// <param name="rlsBLLMessage">List of clsBLLMessage objects; not changed by this method.</param>
        /// <param name="rcnn">Part of the TRANSACTION - AN SQLConnection object whose .BeginTransaction and .CommitTransaction methods will be called</param>
        /// <param name="rtrn">Part of the TRANSACTION - an SQLTransaction object which will be executed on the SQlConnection object</param>
        /// <returns>True if no problems occur. Errors are thrown.</returns>
        public bool SaveRow(dstLUAEOIssuingBody.tblLUAEOIssuingBodyRow vdrLUAEOIssuingBody, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            // Transactional save with the same update-or-insert rule: a PK above zero updates,
            // anything else inserts. It does no validation. The caller's transaction covers the
            // write.
            bool blnRetVal = true;
            clsDALLUAEOIssuingBody objLUAEOIssuingBody = new clsDALLUAEOIssuingBody();
            try
            {
                // Same PK test as the non-transactional save. Keep the two overloads in step if
                // the rule changes.
                if (vdrLUAEOIssuingBody.lngPKLUAEOIssuingBody > 0) //If it has a PK then it must exist and we can do an update
                {
                    blnRetVal = objLUAEOIssuingBody.UpdateRow(vdrLUAEOIssuingBody, ref rcnn, ref rtrn);
                        //Call method to save data 
                }
                else
                {//if does not have a PK then we are trying to insert a new row
                    // The insert goes into the caller's transaction. If that transaction is later
                    // rolled back, the returned PK no longer refers to a stored row.
                    blnRetVal = objLUAEOIssuingBody.InsertRow(vdrLUAEOIssuingBody, ref rintPKRowJustInserted, ref rcnn, ref rtrn); //Call method to insert new row
                }


            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnRetVal = false;
                throw SQLex;
            }
            catch (System.Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }
    }
}
