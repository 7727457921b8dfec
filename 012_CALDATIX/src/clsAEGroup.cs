using System;
using System.Collections.Generic;
using BELNETIX;

namespace CALDATIX

{
    public class clsAEGroup
    {
        /// -------------------------------------------------------------------------------------
        /// <summary>
        /// get one row by PK (e.g. if you want to display the row in a form)
        /// no error checking is needed, because this function does not allow users to enter data
        /// </summary>
        /// -------------------------------------------------------------------------------------
        public bool GetAEGroupRow(int vintPK, ref dstAEGroup.tblAEGroupDataTable rdtAEGroup)
        {
            bool blnSuccessful = true;
            clsDALAEGroup oDALAEGroup = new clsDALAEGroup();
            //populate a datatable with the row that will be displayed in the form

            try
            {
                // Fills the caller's table with the row for this PK.
                blnSuccessful = oDALAEGroup.SelectRow(vintPK, ref rdtAEGroup);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            catch (Exception ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            return blnSuccessful;
        }


        /// -------------------------------------------------------------------------------------
        /// <summary>
        /// return a datatable with all rows (e.g. if you want to populate a list with
        /// all rows in the table). no error checking is needed, because this
        /// function does not allow users to enter data
        /// </summary>
        /// <param name="rdtAEGroup">the datatable that is returned with all rows</param>
        /// -------------------------------------------------------------------------------------

        public bool GetAEGroupRows(ref dstAEGroup.tblAEGroupDataTable rdtAEGroup)
        {
            bool blnSuccessful = true;
            clsDALAEGroup oDALAEGroup = new clsDALAEGroup();

            try
            {
                blnSuccessful = oDALAEGroup.SelectRows(ref rdtAEGroup);

            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            catch (Exception ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            return blnSuccessful;
        }


        /// -------------------------------------------------------------------------------------
        /// <summary>
        /// delete a row by PK (no cascade delete!!!)
        /// </summary>
        /// -------------------------------------------------------------------------------------
        public bool DeleteAEGroupRow(int vintPK)
        {
            //no business rule validations are required, because the form displays
            //a confirmation before calling this function
            //(always make the user manually confirm a delete operation)
            bool blnSuccessful = true;
            clsDALAEGroup oDALAEGroup = new clsDALAEGroup();

            try
            {
                // Deletes only this group; rows that reference it are not removed here.
                blnSuccessful = oDALAEGroup.DeleteRow(vintPK);

            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            catch (Exception ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            return blnSuccessful;
        }


        /// -----------------------------------------------------------------------------
        /// <summary>
        //Use this function ONLY !!! when you want to delete ALL rows.
        /// </summary>
        /// -----------------------------------------------------------------------------
        public bool DeleteAEGroupRows()
        {
            //no business rule validations are required, because the form displays
            //a confirmation before calling this function
            //(always make the user manually confirm a delete operation)
            bool blnSuccessful = true;
            clsDALAEGroup oDALAEGroup = new clsDALAEGroup();

            try
            {
                // Removes every AE group row for all companies.
                blnSuccessful = oDALAEGroup.DeleteRows();
            }

            catch (System.Data.SqlClient.SqlException ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            catch (Exception ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            return blnSuccessful;
        }


        /// -------------------------------------------------------------------------------------
        /// <summary>
        /// insert a row into the database
        /// </summary>
        /// -------------------------------------------------------------------------------------
        public bool InsertRow(dstAEGroup.tblAEGroupRow vdrAEGroup, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccessful = true;
            clsDALAEGroup oDALAEGroup = new clsDALAEGroup();
            clsAEGroupValidate oAEGroupValidate = new clsAEGroupValidate();

            try
            {
                // The DAL is called only if validation passes. Otherwise false comes back and the
                // reasons are in rlsBLLMessage.
                if (oAEGroupValidate.ValidateAEGroup(vdrAEGroup, ref rlsBLLMessage))
                {
                    //call dal insert function only if all validations are met (no errors were found)
                    blnSuccessful = oDALAEGroup.InsertRow(vdrAEGroup, ref rintPKRowJustInserted);
                }
                else
                {
                    //no call to dal when errors occur
                    blnSuccessful = false;
                }
            }

            catch (System.Data.SqlClient.SqlException ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            catch (Exception ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            return blnSuccessful;
        }

        /// <summary>
        /// Insert on the caller's connection and transaction. This method neither commits nor rolls
        /// back.
        /// </summary>
        public bool InsertRow(dstAEGroup.tblAEGroupRow vdrAEGroup, ref int rintPKRowJustInserted
                                            , ref List<clsBLLMessage> rlsBLLMessage
                                                , ref System.Data.SqlClient.SqlConnection rcnn
                                                    , ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnSuccessful = true;
            clsDALAEGroup oDALAEGroup = new clsDALAEGroup();
            clsAEGroupValidate oAEGroupValidate = new clsAEGroupValidate();

            try
            {
                if (oAEGroupValidate.ValidateAEGroup(vdrAEGroup, ref rlsBLLMessage))
                {
                    //call dal insert function only if all validations are met (no errors were found)
                    blnSuccessful = oDALAEGroup.InsertRow(vdrAEGroup, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    //no call to dal when errors occur
                    blnSuccessful = false;
                }
            }

            catch (System.Data.SqlClient.SqlException ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            catch (Exception ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            return blnSuccessful;
        }


        /// -------------------------------------------------------------------------------------
        /// <summary>
        /// update a row 
        /// </summary>
        /// -------------------------------------------------------------------------------------
        public bool UpdateRow(dstAEGroup.tblAEGroupRow vdrAEGroup, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccessful = true;
            clsDALAEGroup oDALAEGroup = new clsDALAEGroup();
            clsAEGroupValidate oAEGroupValidate = new clsAEGroupValidate();

            try
            {
                //check all business rule validations since an update is performed
                if (oAEGroupValidate.ValidateAEGroup(vdrAEGroup, ref rlsBLLMessage))
                {
                    //call dal update function only if all validations are met (no errors were found)
                    blnSuccessful = oDALAEGroup.UpdateRow(vdrAEGroup);
                }
                else
                {
                    //no call to dal when errors occur
                    blnSuccessful = false;
                }
            }

            catch (System.Data.SqlClient.SqlException ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            catch (Exception ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            return blnSuccessful;
        }

        /// <summary>
        /// Update on the caller's connection and transaction. A validation failure returns false
        /// before any SQL runs.
        /// </summary>
        public bool UpdateRow(dstAEGroup.tblAEGroupRow vdrAEGroup, ref List<clsBLLMessage> rlsBLLMessage
                                                        , ref System.Data.SqlClient.SqlConnection rcnn
                                                            , ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnSuccessful = true;
            clsDALAEGroup oDALAEGroup = new clsDALAEGroup();
            clsAEGroupValidate oAEGroupValidate = new clsAEGroupValidate();

            try
            {
                //check all business rule validations since an update is performed
                if (oAEGroupValidate.ValidateAEGroup(vdrAEGroup, ref rlsBLLMessage))
                {
                    //call dal update function only if all validations are met (no errors were found)
                    blnSuccessful = oDALAEGroup.UpdateRow(vdrAEGroup, ref rcnn, ref rtrn);
                }
                else
                {
                    //no call to dal when errors occur
                    blnSuccessful = false;
                }
            }

            catch (System.Data.SqlClient.SqlException ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            catch (Exception ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            return blnSuccessful;
        }


        /// -----------------------------------------------------------------------------
        /// <summary>
        /// if the PK column is > 0, then UPDATE row
        /// otherwise INSERT a new row.
        /// </summary>
        /// -----------------------------------------------------------------------------
        public bool SaveRow(dstAEGroup.tblAEGroupRow vdrAEGroup, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccessful = true;
            clsDALAEGroup oDALAEGroup = new clsDALAEGroup();
            clsAEGroupValidate oAEGroupValidate = new clsAEGroupValidate();

            try
            {
                //if the datarow has a value > 0 in the PK column, then call a function that updates the database
                if (!oAEGroupValidate.ValidateAEGroup(vdrAEGroup, ref rlsBLLMessage))
                {
                    //no call to dal when errors occur
                    blnSuccessful = false;
                }
                else if (vdrAEGroup.lngPKAEGroup > 0)
                {
                    //this is an update (PK value already exists) so call DAL update function
                    blnSuccessful = oDALAEGroup.UpdateRow(vdrAEGroup);
                }
                else //otherwise call a function that inserts into the database
                {
                    //this is an insert (PK value didn't exist before)) so call DAL insert function
                    blnSuccessful = oDALAEGroup.InsertRow(vdrAEGroup, ref rintPKRowJustInserted);
                }
            }

            catch (System.Data.SqlClient.SqlException ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            catch (Exception ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            return blnSuccessful;
        }

        public bool SaveRow(dstAEGroup.tblAEGroupRow vdrAEGroup, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage
                                                                , ref System.Data.SqlClient.SqlConnection rcnn
                                                                    , ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnSuccessful = true;
            clsDALAEGroup oDALAEGroup = new clsDALAEGroup();
            clsAEGroupValidate oAEGroupValidate = new clsAEGroupValidate();

            try
            {
                //if the datarow has a value > 0 in the PK column, then call a function that updates the database
                if (!oAEGroupValidate.ValidateAEGroup(vdrAEGroup, ref rlsBLLMessage))
                {
                    //no call to dal when errors occur
                    blnSuccessful = false;
                }
                else if (vdrAEGroup.lngPKAEGroup > 0)
                {
                    //this is an update (PK value already exists) so call DAL update function
                    blnSuccessful = oDALAEGroup.UpdateRow(vdrAEGroup, ref rcnn, ref rtrn);
                }
                else //otherwise call a function that inserts into the database
                {
                    //this is an insert (PK value didn't exist before)) so call DAL insert function
                    blnSuccessful = oDALAEGroup.InsertRow(vdrAEGroup, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }

            catch (System.Data.SqlClient.SqlException ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            catch (Exception ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            return blnSuccessful;
        }


        /// -------------------------------------------------------------------------------------
        /// <summary>
        /// get rows all rows with FK = user's choice (used when a user wants to delete a parent row)
        /// </summary>
        /// -------------------------------------------------------------------------------------
        public bool GetRowsByFKCompany(int vintFK, ref dstAEGroup.tblAEGroupDataTable rdtAEGroup)
        {
            bool blnSuccessful = true;
            clsDALAEGroup oDALAEGroup = new clsDALAEGroup();

            try
            {
                // Used before a company is deleted, to list the groups that still reference it.
                blnSuccessful = oDALAEGroup.SelectByFKCompany(vintFK, ref rdtAEGroup);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            catch (Exception ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            return blnSuccessful;
        }
        /// -------------------------------------------------------------------------------------
        /// <summary>
        /// delete rows with FK = user's choice
        /// (in the dal these rows are deleted no matter how many rows will be deleted (this is true cascade delete)
        /// </summary>
        /// -------------------------------------------------------------------------------------
        public bool DeleteRowsByFKCompany(int vintFK)
        {
            bool blnSuccessful = true;
            clsDALAEGroup oDALAEGroup = new clsDALAEGroup();

            try
            {
                // Every group of this company is deleted, including its "(None)" group, however
                // many there are.
                blnSuccessful = oDALAEGroup.DeleteByFKCompany(vintFK);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            catch (Exception ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            return blnSuccessful;
        }
        /// <summary>
        /// Creates the default "(None)" AE group for a company. Validation is skipped and
        /// rlsBLLMessage is not used, so this name is inserted even where ValidateAEGroup might
        /// reject it.
        /// </summary>
        public bool InsertNoneRow(int vintFKCompany, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccessful = true;
            dstAEGroup.tblAEGroupDataTable odttblAEGroup = new dstAEGroup.tblAEGroupDataTable();
            dstAEGroup.tblAEGroupRow ordtblAEGroupRow;
            clsDALAEGroup oDALAEGroup = new clsDALAEGroup();

            try
            {
                // NewRow only gives a row with the table's schema and defaults; it is never added
                // to odttblAEGroup. Only the company FK and the name are set, and every other
                // column keeps its default when it reaches the DAL.
                ordtblAEGroupRow = (dstAEGroup.tblAEGroupRow)odttblAEGroup.NewRow();

                ordtblAEGroupRow.lngFKCompany = vintFKCompany;
                // Later lookups by name, such as GetAEGroupByNameForCompany, must use exactly this
                // text, including the parentheses.
                ordtblAEGroupRow.strAEGroup = @"(None)";


                blnSuccessful = oDALAEGroup.InsertRow(ordtblAEGroupRow, ref rintPKRowJustInserted);
            }

            catch (System.Data.SqlClient.SqlException)
            {
                blnSuccessful = false;
                throw;
            }

            catch (Exception)
            {
                blnSuccessful = false;
                throw;
            }

            return blnSuccessful;
        }

        /// <summary>
        /// Transactional variant of InsertNoneRow, used when the group must be created in the same
        /// unit of work as other inserts, such as a new company. The caller commits or rolls back.
        /// </summary>
        public bool InsertNoneRow(int vintFKCompany, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage
                                                        , ref System.Data.SqlClient.SqlConnection rcnn
                                                            , ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnSuccessful = true;
            dstAEGroup.tblAEGroupDataTable odttblAEGroup = new dstAEGroup.tblAEGroupDataTable();
            dstAEGroup.tblAEGroupRow ordtblAEGroupRow;
            clsDALAEGroup oDALAEGroup = new clsDALAEGroup();

            try
            {
                ordtblAEGroupRow = (dstAEGroup.tblAEGroupRow)odttblAEGroup.NewRow();

                ordtblAEGroupRow.lngFKCompany = vintFKCompany;
                ordtblAEGroupRow.strAEGroup = @"(None)";


                // rintPKRowJustInserted receives the new key, which is only valid once the
                // caller's transaction commits.
                blnSuccessful = oDALAEGroup.InsertRow(ordtblAEGroupRow, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
            }

            catch (System.Data.SqlClient.SqlException)
            {
                blnSuccessful = false;
                throw;
            }

            catch (Exception)
            {
                blnSuccessful = false;
                throw;
            }

            return blnSuccessful;
        }

        /// <summary>
        /// Fills the table with the AE group found for this employee. The bare throw keeps the
        /// stack trace.
        /// </summary>
        public bool GetAEGroupByEmployee(int vlngFKEmployee, ref dstAEGroup.tblAEGroupDataTable rdtAEGroup)
        {
            bool blnSuccessful = true;
            clsDALAEGroup oDALAEGroup = new clsDALAEGroup();
            //populate a datatable with the row that will be displayed in the form

            try
            {
                blnSuccessful = oDALAEGroup.SelectAEGroupByEmployee(vlngFKEmployee, ref rdtAEGroup);
            }
            catch (System.Data.SqlClient.SqlException)
            {
                blnSuccessful = false;
                throw;
            }

            catch (Exception)
            {
                blnSuccessful = false;
                throw;
            }

            return blnSuccessful;
        }
        /// <summary>
        /// Looks a group up by name within one company, so the same name can exist under different
        /// companies. For example, "(None)" is looked up per company.
        /// </summary>
        public bool GetAEGroupByNameForCompany(int vlngFKCompany, string vstrAEGroup, ref dstAEGroup.tblAEGroupDataTable rdtAEGroup)
        {
            bool blnSuccessful = true;
            clsDALAEGroup oDALAEGroup = new clsDALAEGroup();
            //populate a datatable with the row that will be displayed in the form

            try
            {
                blnSuccessful = oDALAEGroup.SelectAEGroupByNameForCompany(vlngFKCompany, vstrAEGroup, ref rdtAEGroup);
            }
            catch (System.Data.SqlClient.SqlException)
            {
                blnSuccessful = false;
                throw;
            }

            catch (Exception)
            {
                blnSuccessful = false;
                throw;
            }

            return blnSuccessful;
        }
    }
}
