using System.Data.SqlClient;
using System;
using System.Collections.Generic;
using BELNETIX;

namespace CALDATIX
{
    /// <summary>
    /// Business-layer wrapper over clsDALPersonalRep. Each method creates a new DAL object per
    /// call, so no state is kept between calls. A false result comes only from the DAL or from
    /// validation. Database and other exceptions are rethrown to the caller rather than turned into
    /// false.
    /// </summary>
    public class clsPersonalRep
    {
        #region Selection

        /// <summary>
        /// Select a row from the PersonalRep Table
        /// </summary>
        /// <param name="vintPK">Primary Key of the row to select</param>
        /// <param name="rdtPersonalRep">An empty strongly typed data table reference to accept the selected data</param>
        /// <returns>True - Successful | False - Fail. The rdsPersonalRep will have the selected row</returns>
        public bool GetPersonalRepRow(int vintPK, ref dstPersonalRep.tblPersonalRepDataTable rdtPersonalRep)
        {
            // This starts true, but the DAL result always overwrites it before it is returned.
            bool blnSuccessful = true;
            try
            {
                clsDALPersonalRep objDALPersonalRep = new clsDALPersonalRep();
                // The caller supplies the table by ref. The DAL fills it, and its bool becomes
                // this method's result unchanged.
                blnSuccessful = objDALPersonalRep.SelectRow(vintPK, ref rdtPersonalRep);
            }
            catch(SqlException e)
            {
                blnSuccessful = false;
                // The exception is rethrown, so the caller never receives the false set just
                // above. It has to catch SqlException itself.
                throw (e);
            }
            catch(Exception e)
            {
                blnSuccessful = false;
                // Non-SQL exceptions are also rethrown, which means this method never swallows an
                // error.
                throw (e);
            }
            return blnSuccessful;
        }

        /// <summary>
        /// Select rows from the PersonalRep Table
        /// </summary>
        /// <param name="rdsPersonalRep">An empty strongly typed data table reference to accept the selected data</param>
        /// <returns>True - Successful | False - Fail. The rdsPersonalRep will have the selected rows</returns>
        public bool GetPersonalRepRows(ref dstPersonalRep.tblPersonalRepDataTable rdtPersonalRep)
        {
            bool blnSuccessful = true;
            try
            {
                clsDALPersonalRep objDALPersonalRep = new clsDALPersonalRep();
                // This takes no key or filter, so it asks the DAL for every row of the table.
                blnSuccessful = objDALPersonalRep.SelectRows(ref rdtPersonalRep);
            }
            catch(SqlException e)
            {
                blnSuccessful = false;
                throw (e);
            }
            catch(Exception e)
            {
                blnSuccessful = false;
                throw (e);
            }
            return blnSuccessful;
        }
        #endregion Selection

        #region Deletion

        /// <summary>
        /// Delete the specified row from PersonalRep Table
        /// </summary>
        /// <param name="vintPK">Primary Key for PersonalRep Table</param>
        /// <returns>True - Successful | False - Fail</returns>
        ///         
        public bool DeletePersonalRepRow(int vintPK)
        {
            bool blnSuccessful = true;
            try
            {
                clsDALPersonalRep objDALPersonalRep = new clsDALPersonalRep();
                // The result is whatever the DAL reports. A key that matches no row raises no
                // error here.
                blnSuccessful = objDALPersonalRep.DeleteRow(vintPK);
            }
            catch(SqlException e)
            {
                blnSuccessful = false;
                throw (e);
            }
            catch(Exception e)
            {
                blnSuccessful = false;
                throw (e);
            }
            return blnSuccessful;
        }

        /// <summary>
        /// Delete all rows from the PersonalRep Table
        /// </summary>
        /// <returns>True - Successful | False - Fail</returns>
        public bool DeletePersonalRepRows()
        {
            bool blnSuccessful = true;
            try
            {
                clsDALPersonalRep objDALPersonalRep = new clsDALPersonalRep();
                // This removes every PersonalRep row. No key or filter is passed, so callers must
                // be sure they mean the whole table.
                blnSuccessful = objDALPersonalRep.DeleteRows();
            }
            catch(SqlException e)
            {
                blnSuccessful = false;
                throw (e);
            }
            catch(Exception e)
            {
                blnSuccessful = false;
                throw (e);
            }
            return blnSuccessful;
        }
        #endregion Deletion

        #region Insertion

        /// <summary>
        /// Insert data as a new row into the PersonalRep Table
        /// </summary>
        /// <param name="vdrPersonalRep">Data to insert as a row</param>
        /// <param name="rintPKRowJustInserted">Primary Key of the Row just inserted</param>
        /// <param name="rlsBLLMessage">Message list object for passing back messages generated during validation during this call</param>
        /// <returns>True - Successful | False - Fail</returns>
        public bool InsertRow(dstPersonalRep.tblPersonalRepRow vdrPersonalRep, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccessful = true;
            try
            {
                clsDALPersonalRep objDALPersonalRep = new clsDALPersonalRep();
                // A fresh validator is created on every call, so it keeps no state between rows.
                clsPersonalRepValidate objValidation = new clsPersonalRepValidate();
                
                //Validate the data
                if (objValidation.ValidatePersonalRep(vdrPersonalRep, ref rlsBLLMessage) == true)
                    //Insert the data
                    blnSuccessful = objDALPersonalRep.InsertRow(vdrPersonalRep, ref rintPKRowJustInserted);
                else
                    blnSuccessful = false;
            }
            catch(SqlException e)
            {
                blnSuccessful = false;
                throw (e);
            }
            catch(Exception e)
            {
                blnSuccessful = false;
                throw (e);
            }
            return blnSuccessful;
        }

        /// <summary>
        /// Insert data as a new row into the PersonalRep Table - This overload enables later 
        /// rollback of data if part of a transaction
        /// </summary>
        /// <param name="vdrPersonalRep">Data to insert as a row</param>
        /// <param name="rintPKRowJustInserted">Primary Key of the Row just inserted</param>
        /// <param name="rlsBLLMessage">Message list object for passing back messages generated during validation during this call</param>
        /// <param name="rcnn">Ref. connection object for managing DB connections during a transaction</param>
        /// <param name="rtrn">Ref. transaction object for managing rollback of a transaction</param>
        /// <returns>True - Successful | False - Fail</returns>
        public bool InsertRow(dstPersonalRep.tblPersonalRepRow vdrPersonalRep, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccessful = true;
            try
            {
                clsDALPersonalRep objDALPersonalRep = new clsDALPersonalRep();
                // This mirrors the non-transactional InsertRow, but the write goes through the
                // caller's connection and transaction.
                clsPersonalRepValidate objValidation = new clsPersonalRepValidate();

                //Validate the data
                if (objValidation.ValidatePersonalRep(vdrPersonalRep, ref rlsBLLMessage) == true)
                    //Insert the data
                    blnSuccessful = objDALPersonalRep.InsertRow(vdrPersonalRep, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                else
                    blnSuccessful = false;
            }
            catch(SqlException e)
            {
                blnSuccessful = false;
                throw (e);
            }
            catch(Exception e)
            {
                blnSuccessful = false;
                throw (e);
            }
            return blnSuccessful;
        }
        #endregion Insertion

        #region Updating

        /// <summary>
        /// Update a row in the PersonalRep Table
        /// </summary>
        /// <param name="vdrPersonalRep">Data to be updated in the Table</param>
        /// <param name="rlsBLLMessage">Message list object for passing back messages generated during validation during this call</param>
        /// <returns>True - Successful | False - Fail</returns>
        public bool UpdateRow(dstPersonalRep.tblPersonalRepRow vdrPersonalRep, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccessful = true;
            try
            {
                clsDALPersonalRep objDALPersonalRep = new clsDALPersonalRep();
                clsPersonalRepValidate objValidation = new clsPersonalRepValidate();

                //Validate the data
                if (objValidation.ValidatePersonalRep(vdrPersonalRep, ref rlsBLLMessage) == true)
                    //Update the data
                    blnSuccessful = objDALPersonalRep.UpdateRow(vdrPersonalRep);
                else
                    blnSuccessful = false;
            }
            catch(SqlException e)
            {
                blnSuccessful = false;
                throw (e);
            }
            catch(Exception e)
            {
                blnSuccessful = false;
                throw (e);
            }
            return blnSuccessful;
        }

        /// <summary>
        /// Update a row in the PersonalRep Table - This overload enables later 
        /// rollback of data if part of a transaction
        /// </summary>
        /// <param name="vdrPersonalRep">Data to be updated in the Table</param>
        /// <param name="rlsBLLMessage">Message list object for passing back messages generated during validation during this call</param>
        /// <param name="rcnn">Ref. connection object for managing DB connections during a transaction</param>
        /// <param name="rtrn">Ref. transaction object for managing rollback of a transaction</param>
        /// <returns>True - Successful | False - Fail</returns>
        public bool UpdateRow(dstPersonalRep.tblPersonalRepRow vdrPersonalRep, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccessful = true;
            try
            {
                clsDALPersonalRep objDALPersonalRep = new clsDALPersonalRep();
                clsPersonalRepValidate objValidation = new clsPersonalRepValidate();

                //Validate data
                if (objValidation.ValidatePersonalRep(vdrPersonalRep, ref rlsBLLMessage) == true)
                    //Update the data
                    blnSuccessful = objDALPersonalRep.UpdateRow(vdrPersonalRep, ref rcnn, ref rtrn);
                else
                    blnSuccessful = false;
            }
            catch(SqlException e)
            {
                blnSuccessful = false;
                throw (e);
            }
            catch(Exception e)
            {
                blnSuccessful = false;
                throw (e);
            }
            return blnSuccessful;
        }

        /// <summary>
        /// Save a row in the PersonalRep Table - This will update or insert depending
        /// on the PrimaryKey being above Zero or (less than equal to) zero, respectively.
        /// </summary>
        /// <param name="vdrPersonalRep">Data to be saved in the Table</param>
        /// <param name="rintPKRowJustInserted">Primary Key of the Row just inserted</param>
        /// <param name="rlsBLLMessage">Message list object for passing back messages generated during validation during this call</param>
        /// <returns>True - Successful | False - Fail</returns>
        public bool SaveRow(dstPersonalRep.tblPersonalRepRow vdrPersonalRep, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccessful = true;
            try
            {
                // No validator is created here, unlike InsertRow and UpdateRow. The row goes to
                // the DAL as given, and rlsBLLMessage is not touched.
                clsDALPersonalRep objDALPersonalRep = new clsDALPersonalRep();

                //Check the row to see if it is new or existing
                if (vdrPersonalRep.lngPKPersonalRep > 0)
                    //Row exists, update the row.
                    blnSuccessful = objDALPersonalRep.UpdateRow(vdrPersonalRep);
                else
                    //Row does not exists, insert the row
                    blnSuccessful = objDALPersonalRep.InsertRow(vdrPersonalRep, ref rintPKRowJustInserted);
            }
            catch(SqlException e)
            {
                blnSuccessful = false;
                throw (e);
            }
            catch(Exception e)
            {
                blnSuccessful = false;
                throw (e);
            }
            return blnSuccessful;
        }

        /// <summary>
        /// Save a row in the PersonalRep Table - This will update or insert depending
        /// on the PrimaryKey being above Zero or (less than equal to) zero, respectively.
        /// This overload enables later rollback of data if part of a transaction
        /// </summary>
        /// <param name="vdrPersonalRep">Data to be saved in the Table</param>
        /// <param name="rintPKRowJustInserted">Primary Key of the Row just inserted</param>
        /// <param name="rlsBLLMessage">Message list object for passing back messages generated during validation during this call</param>
        /// <param name="rcnn">Ref. connection object for managing DB connections during a transaction</param>
        /// <param name="rtrn">Ref. transaction object for managing rollback of a transaction</param>
        /// <returns>True - Successful | False - Fail</returns>
        public bool SaveRow(dstPersonalRep.tblPersonalRepRow vdrPersonalRep, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccessful = true;
            try
            {
                // This matches the non-transactional SaveRow: the same key test and no validation,
                // but both branches run on the caller's rcnn and rtrn.
                clsDALPersonalRep objDALPersonalRep = new clsDALPersonalRep();

                //Check the row to see if it is new or existing
                if (vdrPersonalRep.lngPKPersonalRep > 0)
                    //Row exists, update the row
                    blnSuccessful = objDALPersonalRep.UpdateRow(vdrPersonalRep, ref rcnn, ref rtrn);
                else
                    //Row does not exists, insert the row
                    blnSuccessful = objDALPersonalRep.InsertRow(vdrPersonalRep, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
            }
            catch(SqlException e)
            {
                blnSuccessful = false;
                throw (e);
            }
            catch(Exception e)
            {
                blnSuccessful = false;
                throw (e);
            }
            return blnSuccessful;
        }
        #endregion Updating

        #region "Foreign Key related selection, update, and deletion methods"

        #region "Foreign Key related selection"

        /// <summary>
        /// Select a row from the PersonalRep Table
        /// </summary>
        /// <param name="vintFK">Foriegn Key of the rows to select</param>
        /// <param name="rdtPersonalRep">An empty strongly typed data table reference to accept the selected data</param>
        /// <returns>True - Successful | False - Fail. The rdsPersonalRep will have the selected row</returns>
        public bool GetRowsByFKTitlePersonalRep(int vintFK, ref dstPersonalRep.tblPersonalRepDataTable rdtPersonalRep)
        {
            bool blnSuccessful = true;
            try
            {
                clsDALPersonalRep objDALPersonalRep = new clsDALPersonalRep();
                // This returns every PersonalRep row whose title foreign key equals vintFK. It can
                // be zero rows or several, despite the summary.
                blnSuccessful = objDALPersonalRep.SelectByFKTitlePersonalRep(vintFK, ref rdtPersonalRep);
            }
            catch(SqlException e)
            {
                blnSuccessful = false;
                throw (e);
            }
            catch(Exception e)
            {
                blnSuccessful = false;
                throw (e);
            }
            return blnSuccessful;
        }

        /// <summary>
        /// Select a row from the PersonalRep Table
        /// </summary>
        /// <param name="vintFK">Foriegn Key of the rows to select</param>
        /// <param name="rdtPersonalRep">An empty strongly typed data table reference to accept the selected data</param>
        /// <returns>True - Successful | False - Fail. The rdsPersonalRep will have the selected row</returns>
        public bool GetRowsByFKEmployee(int vintFK, ref dstPersonalRep.tblPersonalRepDataTable rdtPersonalRep)
        {
            bool blnSuccessful = true;
            try
            {
                clsDALPersonalRep objDALPersonalRep = new clsDALPersonalRep();
                // This returns all rows for the given employee key. An employee may have none or
                // several rows.
                blnSuccessful = objDALPersonalRep.SelectByFKEmployee(vintFK, ref rdtPersonalRep);
            }
            catch(SqlException e)
            {
                blnSuccessful = false;
                throw (e);
            }
            catch(Exception e)
            {
                blnSuccessful = false;
                throw (e);
            }
            return blnSuccessful;
        }
        #endregion "Foreign Key related selection"

		#region "Foreign Key related Deletion"

        /// <summary>
        /// Delete the specified row from PersonalRep Table
        /// </summary>
        /// <param name="vintFK">Foreign Key for PersonalRep Table</param> 
        /// <returns>True - Successful | False - Fail</returns>
        public bool DeleteRowsByFKTitlePersonalRep(int vintFK)
        {
            bool blnSuccessful = true;
            try
            {
                clsDALPersonalRep objDALPersonalRep = new clsDALPersonalRep();
                // This deletes every row linked to this title key, not just one, and there is no
                // validation or transaction.
                blnSuccessful = objDALPersonalRep.DeleteByFKTitlePersonalRep(vintFK);
            }
            catch(SqlException e)
            {
                blnSuccessful = false;
                throw (e);
            }
            catch(Exception e)
            {
                blnSuccessful = false;
                throw (e);
            }
            return blnSuccessful;
        }

        /// <summary>
        /// Delete the specified row from PersonalRep Table
        /// </summary>
        /// <param name="vintFK">Foreign Key for PersonalRep Table</param> 
        /// <returns>True - Successful | False - Fail</returns>
        public bool DeleteRowsByFKEmployee(int vintFK)
        {
            bool blnSuccessful = true;
            try
            {
                clsDALPersonalRep objDALPersonalRep = new clsDALPersonalRep();
                // This deletes every PersonalRep row for the employee key. It runs outside any
                // caller transaction.
                blnSuccessful = objDALPersonalRep.DeleteByFKEmployee(vintFK);
            }
            catch(SqlException e)
            {
                blnSuccessful = false;
                throw (e);
            }
            catch(Exception e)
            {
                blnSuccessful = false;
                throw (e);
            }
            return blnSuccessful;
        }
        #endregion "Foreign Key related deletion"

        #endregion "Foreign Key related selection, update, and deletion methods"
    }
}
