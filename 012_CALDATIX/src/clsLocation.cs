using System;
using System.Collections.Generic;
using BELNETIX;

namespace CALDATIX
{
    /// <summary>
    /// Business layer for tblLocation. Besides plain CRUD, it adds the default "(None)" location
    /// for a company and selects or deletes by company. Each call uses a new data layer object, so
    /// the class holds no state.
    /// </summary>
    public class clsLocation
    {
        #region "BusinessMethods"
        /// <summary>
        /// Inserts new row called None for new client into tblLocation
        /// </summary>
        /// <param name="vintFKCompany">Integer for Company.  New record is inserted into tblLocation for this company.</param>
        /// <param name="rintPKRowJustInserted">Returns PK of new row in tblLocation.</param>
        /// <param name="rlsBLLMessage">List of messages; not changed by this method.</param>
        /// <returns>True when no problems occur. Errors are thrown.</returns>
        public bool InsertNoneRow(int vintFKCompany, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Builds the default location directly, with no validation. The row is inserted even
            // if a "(None)" location already exists for the company, unless the database refuses
            // it.
            bool blnRetVal = true;
            // A throwaway typed table is created only to produce a row with the right schema. The
            // row is never added to this table; it is only passed to the data layer.
            dstLocation.tblLocationDataTable objtblLocation = new dstLocation.tblLocationDataTable();
            // NewRow gives a detached row with column defaults. Any columns not set below reach
            // the insert with those defaults.
            dstLocation.tblLocationRow objtblLocationRow = (dstLocation.tblLocationRow)objtblLocation.NewRow();
            clsDALLocation objLocation = new clsDALLocation();
            try
            {
                // The company key is copied as given. No check is made that the company exists; a
                // foreign key failure would come back as a SqlException.
                objtblLocationRow.lngFKCompany = vintFKCompany;
                // The fixed name that marks the company's default location. Code that looks for
                // this row by name must use exactly the same text, with brackets and capital N.
                objtblLocationRow.strLocationName = "(None)";
                blnRetVal = objLocation.InsertRow(objtblLocationRow, ref rintPKRowJustInserted);
            }
            catch (System.Data.SqlClient.SqlException)
            {
                blnRetVal = false;
                throw;
            }
            catch (Exception)
            {
                blnRetVal = false;
                throw;
            }

            return blnRetVal;

        }
        /// <summary>
        /// Same as InsertNoneRow with passed SQl connection and transaction to allow rollback in case of issues
        /// </summary>
        /// <param name="vintFKCompany">Integer for Company.  New record is inserted into tblLocation for this company.</param>
        /// <param name="rintPKRowJustInserted">Returns PK of new row in tblLocation.</param>
        /// <param name="rlsBLLMessage">List of messages; not changed by this method.</param>
        /// <param name="rcnn">SQL Connection</param>
        /// <param name="rtrn">SQl Transaction</param>
        /// <returns>True when no problems occur. Errors are thrown.</returns>
        public bool InsertNoneRow(int vintFKCompany, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            // Transactional form for setting up a new company. The caller inserts the company and
            // this row under one transaction, so a failure can roll both back.
            bool blnRetVal = true;
            dstLocation.tblLocationDataTable objtblLocation = new dstLocation.tblLocationDataTable();
            dstLocation.tblLocationRow objtblLocationRow = (dstLocation.tblLocationRow)objtblLocation.NewRow();
            clsDALLocation objLocation = new clsDALLocation();
            try
            {
                // vintFKCompany may be the PK of a company inserted earlier in the same, still
                // uncommitted, transaction. That works only because the same connection and
                // transaction are passed on below.
                objtblLocationRow.lngFKCompany = vintFKCompany;
                objtblLocationRow.strLocationName = "(None)";
                // The caller commits or rolls back. This method leaves the transaction open
                // whatever happens.
                blnRetVal = objLocation.InsertRow(objtblLocationRow, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
            }
            catch (System.Data.SqlClient.SqlException)
            {
                blnRetVal = false;
                throw;
            }
            catch (Exception)
            {
                blnRetVal = false;
                throw;
            }

            return blnRetVal;

        }
        /// <summary>
        /// Public method that calls a DAL layer method to select a row in tblLocation according to its PK.
        /// </summary>
        /// <param name="vintPK">Integer that represents tblLocation's PK value for which to search.</param>
        /// <param name="rdtLocation">Returns a Data Table for the row found</param>
        /// <returns>True when no problems occur during method. Errors are thrown.</returns>
        public bool GetLocationRow(int vintPK, ref dstLocation.tblLocationDataTable rdtLocation)
        {
            // Selects by PK with no range check. A PK of zero or below goes to the data layer as
            // it is.
            bool blnRetVal = true;
            clsDALLocation objLocation = new clsDALLocation();
            try
            {
                // The table comes back through the ref parameter and may hold no rows if the PK is
                // not found. Check the row count before reading row 0.
                blnRetVal = objLocation.SelectRow(vintPK, ref rdtLocation);

            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnRetVal = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;

        }

        /// <summary>
        /// Public method to select all rows from tblLocation
        /// </summary>
        /// <param name="rdtLocation">Returns a Data Table (object) the rows found</param>
        /// <returns>True when no problems occur during method. Errors are thrown.</returns>
        public bool GetLocationRows(ref dstLocation.tblLocationDataTable rdtLocation)
        {
            // Returns locations for every company. Use GetRowsByFKCompany to get one company's
            // rows.
            bool blnRetVal = true;
            clsDALLocation objLocation = new clsDALLocation();
            try
            {
                blnRetVal = objLocation.SelectRows(ref rdtLocation);

            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnRetVal = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;

        }

        /// <summary>
        /// Public method to delete one row from tblLocation. Relies on a DAL layer method to do the deleting.
        /// </summary>
        /// <param name="vintPK"> Integer that represents tblLocation PK for which to try to delete one row.</param>
        /// <returns>True when no problems occur. Errors are thrown.</returns>
        public bool DeleteLocationRow(int vintPK)
        {

            // Deletes one row with no validation. If other rows still refer to this location, the
            // database error is rethrown to the caller.
            bool blnRetVal = true;
            clsDALLocation objLocation = new clsDALLocation();
            try
            {
                blnRetVal = objLocation.DeleteRow(vintPK);

            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnRetVal = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }
            return blnRetVal;

        }

        /// <summary>
        /// Public method to delete all rows from tblLocation.
        /// </summary>
        /// <returns>True when no problems occur. Errors are thrown.</returns>
        public bool DeleteLocationRows()
        {


            // Removes every location for every company, including each company's "(None)" row.
            bool blnRetVal = true;
            clsDALLocation objLocation = new clsDALLocation();
            try
            {
                blnRetVal = objLocation.DeleteRows();

            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnRetVal = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }
            return blnRetVal;

        }



        /// <summary>
        /// Validates a row and, if valid, inserts it into tblLocation 
        /// </summary>
        /// <param name="vdrLocation"> Populated row (vector) from tblLocation</param>
        /// <param name="rintPKRowJustInserted">Returns the PK of the new row.</param>
        /// <param name="rlsBLLMessage">Returns error or warning messages</param>
        /// <returns>True when no problems occur. False if validation fails. Errors are thrown.</returns>
        public bool InsertRow(dstLocation.tblLocationRow vdrLocation, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Validate, then insert. When validation fails, rlsBLLMessage holds the reasons and no
            // database call is made.
            bool blnRetVal = true;
            clsDALLocation objLocation = new clsDALLocation();
            clsLocationValidate objValidate = new clsLocationValidate();
            try
            {
                // The validator adds to the caller's list and does not replace it, so messages
                // from earlier calls stay unless the caller clears them.
                if (objValidate.ValidateLocation(vdrLocation, ref rlsBLLMessage) == true)
                {
                    // rintPKRowJustInserted is set only when this branch runs and the insert
                    // succeeds.
                    blnRetVal = objLocation.InsertRow(vdrLocation, ref rintPKRowJustInserted);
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
        /// Validates a row and, if valid, inserts it into tblLocation within a transaction
        /// </summary>
        /// <param name="vdrLocation"> Populated row (vector) from tblLocation</param>
        /// <param name="rintPKRowJustInserted">Returns the PK of the new row.</param>
        /// <param name="rlsBLLMessage">Returns error or warning messages</param>
        /// <param name="rcnn">SQL Connection</param>
        /// <param name="rtrn">SQL Transaction</param>
        /// <returns>True when no problems occur. False if validation fails. Errors are thrown.</returns>
        public bool InsertRow(dstLocation.tblLocationRow vdrLocation, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            // Transactional insert. A validation failure does not touch the transaction; the
            // caller decides whether to roll back.
            bool blnRetVal = true;
            clsDALLocation objLocation = new clsDALLocation();
            clsLocationValidate objValidate = new clsLocationValidate();
            try
            {
                if (objValidate.ValidateLocation(vdrLocation, ref rlsBLLMessage) == true)
                {
                    // The connection and transaction are passed by ref so the data layer works on
                    // the caller's objects. The caller must keep them open until it commits.
                    blnRetVal = objLocation.InsertRow(vdrLocation, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
        /// Validates a row and, if valid, updates it in tblLocation. 
        /// </summary>
        /// <param name="vdrLocation">Populate row (vector) from tblLocation .</param>
        /// <param name="rlsBLLMessage">Returns error or warning messages.</param>
        /// <returns> True when no problems occur. False if validation fails. Errors are thrown.</returns>
        public bool UpdateRow(dstLocation.tblLocationRow vdrLocation, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Validate, then update the row chosen by its PK. An invalid row leaves the database
            // untouched.
            bool blnRetVal = true;
            clsDALLocation objLocation = new clsDALLocation();
            clsLocationValidate objValidate = new clsLocationValidate();
            try
            {
                if (objValidate.ValidateLocation(vdrLocation, ref rlsBLLMessage) == true)
                {
                    blnRetVal = objLocation.UpdateRow(vdrLocation);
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
        /// Validates a row and, if valid, updates it in tblLocation within a transaction. 
        /// </summary>
        /// <param name="vdrLocation">Populate row (vector) from tblLocation .</param>
        /// <param name="rlsBLLMessage">Returns error or warning messages.</param>
        /// <param name="rcnn">SQL Connection</param>
        /// <param name="rtrn">SQL Transaction</param>
        /// <returns> True when no problems occur. False if validation fails. Errors are thrown.</returns>
        public bool UpdateRow(dstLocation.tblLocationRow vdrLocation, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            // Transactional update. The write becomes permanent only when the caller commits.
            bool blnRetVal = true;
            clsDALLocation objLocation = new clsDALLocation();
            clsLocationValidate objValidate = new clsLocationValidate();
            try
            {
                if (objValidate.ValidateLocation(vdrLocation, ref rlsBLLMessage) == true)
                {
                    blnRetVal = objLocation.UpdateRow(vdrLocation, ref rcnn, ref rtrn);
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
        /// Method that determines if incoming row has a PK field or not. If it does, the method calls a DAL method to update the row. If it does NOT, it calls a DAL method to insert the row. It does not do any validation.
        /// </summary>
        /// <param name="vdrLocation">Populated vector (row) from tblLocation</param>
        /// <param name="rintPKRowJustInserted">Returns PK of inserted New Row.</param>
        /// <param name="rlsBLLMessage">List of messages; not changed by this method.</param>
        /// <returns> True when no problems occur. Errors are thrown.</returns>
        public bool SaveRow(dstLocation.tblLocationRow vdrLocation, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Save never validates and never adds to rlsBLLMessage. Unlike InsertRow and
            // UpdateRow, it writes whatever the row holds.
            bool blnRetVal = true;
            clsDALLocation objLocation = new clsDALLocation();
            try
            {
                // Any PK above zero counts as an existing row. Zero or a negative value goes to
                // insert. For example, lngPKLocation 12 updates row 12, and 0 inserts a new row.
                if (vdrLocation.lngPKLocation > 0) //If it has a PK then it must exist and we can do an update
                {
                    blnRetVal = objLocation.UpdateRow(vdrLocation); //Call method to save data 
                }
                else
                {//if does not have a PK then we are trying to insert a new row
                    // The new PK is returned only on this branch. After an update,
                    // rintPKRowJustInserted keeps its incoming value.
                    blnRetVal = objLocation.InsertRow(vdrLocation, ref rintPKRowJustInserted); //Call method to insert new row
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
        /// Method that determines if incoming row has a PK field or not. If it does, the method calls a DAL method to update the row. If it does NOT, it calls a DAL method to insert the row. It does not do any validation. The passed SQL connection and transaction are used so that several calls can be committed or rolled back together.
        /// </summary>
        /// <param name="vdrLocation">Populated vector (row) from tblLocation</param>
        /// <param name="rintPKRowJustInserted">Returns PK of inserted New Row.</param>
        /// <param name="rlsBLLMessage">List of messages; not changed by this method.</param>
        /// <param name="rcnn">A SQL Connection.  If creating a transaction for many method calls, you want them to use the same Connection object. That is why we pass it.</param>
        /// <param name="rtrn">A SQL Transaction used by the DAL method.</param>
        /// <returns> True when no problems occur. Errors are thrown.</returns>
        public bool SaveRow(dstLocation.tblLocationRow vdrLocation, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            // Transactional save with the same rule: a PK above zero updates, anything else
            // inserts.
            bool blnRetVal = true;
            clsDALLocation objLocation = new clsDALLocation();
            try
            {
                // Same test as the non-transactional save. The two overloads must apply the same
                // rule.
                if (vdrLocation.lngPKLocation > 0) //If it has a PK then it must exist and we can do an update
                {
                    blnRetVal = objLocation.UpdateRow(vdrLocation, ref rcnn, ref rtrn); //Call method to save data 
                }
                else
                {//if does not have a PK then we are trying to insert a new row
                    // If the caller rolls back, the PK returned here does not refer to any stored
                    // row.
                    blnRetVal = objLocation.InsertRow(vdrLocation, ref rintPKRowJustInserted, ref rcnn, ref rtrn); //Call method to insert new row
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
        #endregion


        #region "ExtendedBusinessMethods"
        /// <summary>
        /// Public method that calls a DAL layer method to select the rows in tblLocation for one company.
        /// </summary>
        /// <param name="vintFK">Integer that represents Foreign key tblLocation Company for which to search.</param>
        /// <param name="rdtLocation">Returns a Data Table for the Locations found</param>
        /// <returns> True when no problems occur. Errors are thrown.</returns>
        public bool GetRowsByFKCompany(int vintFK, ref dstLocation.tblLocationDataTable rdtLocation)
        {
            // Selects one company's locations. A company with none gives an empty table, and the
            // "(None)" row counts as one of its locations.
            bool blnRetVal = true;
            clsDALLocation objLocation = new clsDALLocation();
            try
            {
                // vintFK is not checked. A company key that does not exist simply finds no rows.
                blnRetVal = objLocation.SelectByFKCompany(vintFK, ref rdtLocation);

            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnRetVal = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }


        /// <summary>
        /// Public method that calls a DAL Layer method to delete the rows in tblLocation for one company.
        /// </summary>
        /// <param name="vintFK">Integer for the Company Foreign Key in tblLocation for which to delete rows.</param>
        /// <returns> True when no problems occur. Errors are thrown.</returns>
        public bool DeleteRowsByFKCompany(int vintFK)
        {
            // Deletes every location of the company, including the "(None)" row. Nothing here
            // recreates it, so call InsertNoneRow again if the company is kept.
            bool blnRetVal = true;
            clsDALLocation objLocation = new clsDALLocation();
            try
            {
                // This delete runs outside any transaction, so it commits on its own and cannot be
                // rolled back with other changes.
                blnRetVal = objLocation.DeleteByFKCompany(vintFK);

            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnRetVal = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }
            return blnRetVal;

        }
        #endregion

    }
}
