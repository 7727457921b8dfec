/*
 * Business-layer access to department rows: every method creates its own clsDALDepartment,
 * forwards the call and, unless validation stops it, returns the DAL's bool, rethrowing any
 * exception. InsertRow and UpdateRow are gated by clsDepartmentValidate, while SaveRow picks
 * update or insert from lngPKDepartment without validating. InsertNoneRow writes a placeholder
 * department named "(None)" for a company, also without validation. Inserts, updates and saves
 * come in pairs, the second taking a caller-owned SqlConnection and SqlTransaction by ref and
 * leaving commit and rollback to the caller.
 */
using System;
using System.Collections.Generic;
using System.Data.Odbc;
using System.Data.SqlClient;
using System.Data.OleDb;
using BELNETIX;

namespace CALDATIX
{
    public class clsDepartment
    {
        /// <summary>
        /// Builds and inserts the placeholder department for company vintFKCompany, handing
        /// rintPKRowJustInserted to the DAL by ref for the new key.
        /// </summary>
        public bool InsertNoneRow(int vintFKCompany, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetValue = true;

            dstDepartment.tblDepartmentDataTable dtDepartment = new dstDepartment.tblDepartmentDataTable();
            dstDepartment.tblDepartmentRow drDepartment;
            clsDALDepartment objDepartment = new clsDALDepartment();


            try
            {
                // The typed row comes from a throwaway table and is never added to it; only the
                // fields set below are filled in by this method.
                drDepartment = (dstDepartment.tblDepartmentRow)dtDepartment.NewRow();

                drDepartment.lngFKCompany = vintFKCompany;
                // Every placeholder gets the same literal name, tying it to its company only
                // through lngFKCompany.
                drDepartment.strDepartmentName = "(None)";

                // Goes directly to the DAL, bypassing clsDepartmentValidate.
                blnRetValue = objDepartment.InsertRow(drDepartment, ref rintPKRowJustInserted);

            }
            catch (SqlException)
            {
                // The exception is rethrown unchanged, so the caller sees the original error.
                blnRetValue = false;
                throw;
            }
            catch (Exception)
            {
                blnRetValue = false;
                throw;
            }

            return blnRetValue;
        }

        /// <summary>
        /// Same placeholder insert run on the caller's connection and transaction, which this
        /// method passes on without opening, committing or rolling back.
        /// </summary>
        public bool InsertNoneRow(int vintFKCompany, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRetValue = true;

            dstDepartment.tblDepartmentDataTable dtDepartment = new dstDepartment.tblDepartmentDataTable();
            dstDepartment.tblDepartmentRow drDepartment;
            clsDALDepartment objDepartment = new clsDALDepartment();


            try
            {
                // As in the other overload, the row is built fresh and only lngFKCompany and
                // strDepartmentName are set here.
                drDepartment = (dstDepartment.tblDepartmentRow)dtDepartment.NewRow();

                drDepartment.lngFKCompany = vintFKCompany;
                drDepartment.strDepartmentName = "(None)";

                // Any key the DAL writes into rintPKRowJustInserted reaches the caller, since it
                // is passed by ref end to end.
                blnRetValue = objDepartment.InsertRow(drDepartment, ref rintPKRowJustInserted, ref rcnn, ref rtrn);

            }
            catch (SqlException)
            {
                blnRetValue = false;
                throw;
            }
            catch (Exception)
            {
                blnRetValue = false;
                throw;
            }

            return blnRetValue;
        }
        /// <summary>
        /// Fetches the department with key vintPK into rdtDepartment via SelectRow and returns the
        /// DAL's result.
        /// </summary>
        public bool GetDepartmentRow(int vintPK, ref dstDepartment.tblDepartmentDataTable rdtDepartment)
        {
            bool blnRetValue = true;

            clsDALDepartment objDepartment = new clsDALDepartment();

            // Exceptions of either kind are rethrown, so a caller sees failures as exceptions, not
            // as false.
            try
            {
                blnRetValue = objDepartment.SelectRow(vintPK, ref rdtDepartment);

            }
            catch (SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }

            return blnRetValue;
        }


        /// <summary>
        /// Unfiltered read: SelectRows decides which departments land in rdtDepartment.
        /// </summary>
        public bool GetDepartmentRows(ref dstDepartment.tblDepartmentDataTable rdtDepartment)
        {
            bool blnRetValue = true;

            clsDALDepartment objDepartment = new clsDALDepartment();

            try
            {
                blnRetValue = objDepartment.SelectRows(ref rdtDepartment);

            }
            catch (SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }

            return blnRetValue;
        }




        /// <summary>
        /// Deletes one department by key vintPK through the DAL, with no validation.
        /// </summary>
        public bool DeleteDepartmentRow(int vintPK)
        {
            bool blnRetValue = true;

            clsDALDepartment objDepartment = new clsDALDepartment();

            try
            {

                blnRetValue = objDepartment.DeleteRow(vintPK);
                    
            }
            catch (SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }

            return blnRetValue;
        }



        /// <summary>
        /// No key or filter is given, so DeleteRows alone defines what is deleted.
        /// </summary>
        public bool DeleteDepartmentRows()
        {
            bool blnRetValue = true;

            clsDALDepartment objDepartment = new clsDALDepartment();

            try
            {

                blnRetValue = objDepartment.DeleteRows();
            }
            catch (SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }

            return blnRetValue;
        }


        /// <summary>
        /// Validation gates the insert: if ValidateDepartment returns false the DAL is not called,
        /// false is returned and rintPKRowJustInserted is left as passed in; otherwise the DAL gets
        /// the row and the key reference.
        /// </summary>
        public bool InsertRow(dstDepartment.tblDepartmentRow vdrDepartment, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetValue = true;

            clsDALDepartment objDepartment = new clsDALDepartment();

            clsDepartmentValidate objDepartmentValidate = new clsDepartmentValidate();


            try
            {
                // The message list travels by ref to the validator, so whatever it records is kept
                // for the caller.
                if (objDepartmentValidate.ValidateDepartment(vdrDepartment, ref rlsBLLMessage))
                {
                    blnRetValue = objDepartment.InsertRow(vdrDepartment, ref rintPKRowJustInserted); 
                }
                else
                {
                    blnRetValue = false;
                }
            }
            catch (SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }

            return blnRetValue;
        }
        /// <summary>
        /// Same gated insert using the caller's SqlConnection and SqlTransaction, both forwarded to
        /// the DAL unchanged.
        /// </summary>
        public bool InsertRow(dstDepartment.tblDepartmentRow vdrDepartment, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRetValue = true;

            clsDALDepartment objDepartment = new clsDALDepartment();

            clsDepartmentValidate objDepartmentValidate = new clsDepartmentValidate();
            try
            {
                // Messages recorded by the validator stay in the caller's list whether or not the
                // insert proceeds.
                if (objDepartmentValidate.ValidateDepartment(vdrDepartment, ref rlsBLLMessage))
                {
                    blnRetValue = objDepartment.InsertRow(vdrDepartment, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRetValue = false;
                }
            }
            catch (SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }

            return blnRetValue;
        }


        /// <summary>
        /// Validates vdrDepartment and updates it through the DAL only on success; this overload
        /// reports no key.
        /// </summary>
        public bool UpdateRow(dstDepartment.tblDepartmentRow vdrDepartment, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetValue = true;

            clsDALDepartment objDepartment = new clsDALDepartment();

            clsDepartmentValidate objDepartmentValidate = new clsDepartmentValidate();

            try
            {
                if (objDepartmentValidate.ValidateDepartment(vdrDepartment, ref rlsBLLMessage))
                {
                    blnRetValue = objDepartment.UpdateRow(vdrDepartment);
                }
                else
                {
                    blnRetValue = false;
                }
            }
            catch (SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }

            return blnRetValue;
        }
        /// <summary>
        /// Validation-gated update inside the caller's transaction; commit and rollback remain the
        /// caller's job.
        /// </summary>
        public bool UpdateRow(dstDepartment.tblDepartmentRow vdrDepartment, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRetValue = true;

            clsDALDepartment objDepartment = new clsDALDepartment();

            clsDepartmentValidate objDepartmentValidate = new clsDepartmentValidate();
            try
            {
                if (objDepartmentValidate.ValidateDepartment(vdrDepartment, ref rlsBLLMessage))
                {
                    blnRetValue = objDepartment.UpdateRow(vdrDepartment, ref rcnn,  ref rtrn);
                }
                else
                {
                    blnRetValue = false;
                }
            }
            catch (SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }

            return blnRetValue;
        }




        /// <summary>
        /// Chooses insert or update from lngPKDepartment and, unlike InsertRow and UpdateRow, runs
        /// no validator.
        /// </summary>
        public bool SaveRow(dstDepartment.tblDepartmentRow vdrDepartment, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetValue = true;

            clsDALDepartment objDepartment = new clsDALDepartment();


            try
            {
                // For example, lngPKDepartment 5 is updated, while 0 is inserted with
                // rintPKRowJustInserted handed to the DAL; on the update path this method leaves
                // that reference as it was.
                if (vdrDepartment.lngPKDepartment > 0)
                {
                    blnRetValue = objDepartment.UpdateRow(vdrDepartment);
                }
                else
                {
                    blnRetValue = objDepartment.InsertRow(vdrDepartment, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }

            return blnRetValue;
        }





        /// <summary>
        /// Transactional SaveRow with the same positive-key rule, forwarding rcnn and rtrn to
        /// whichever DAL method runs.
        /// </summary>
        public bool SaveRow(dstDepartment.tblDepartmentRow vdrDepartment, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRetValue = true;

            clsDALDepartment objDepartment = new clsDALDepartment();


            try
            {
                if (vdrDepartment.lngPKDepartment > 0)
                {
                    // A positive key takes the update path on rcnn and rtrn; 0 or below takes the
                    // insert path.
                    blnRetValue = objDepartment.UpdateRow(vdrDepartment, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRetValue = objDepartment.InsertRow(vdrDepartment, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }

            return blnRetValue;
        }

        /// <summary>
        /// Loads departments matching company key vintFK via SelectByFKCompany into rdtDepartment.
        /// </summary>
        public bool GetRowsByFKCompany(int vintFK, ref dstDepartment.tblDepartmentDataTable rdtDepartment)
        {
            bool blnRetValue = true;
            clsDALDepartment objDepartment = new clsDALDepartment();
            try
            {
                blnRetValue = objDepartment.SelectByFKCompany(vintFK, ref rdtDepartment);
            }
            catch (SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }
            return blnRetValue;

        }

        /// <summary>
        /// Deletes, through DeleteByFKCompany, the departments selected by company key vintFK and
        /// returns the DAL's result.
        /// </summary>
        public bool DeleteRowsByFKCompany(int vintFK)
        {
            bool blnRetValue = true;

            clsDALDepartment objDepartment = new clsDALDepartment();

            try
            {

                blnRetValue = objDepartment.DeleteByFKCompany(vintFK);

            }
            catch (SqlException e)
            {
                blnRetValue = false;
                throw e;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }

            return blnRetValue;
        }
    }
}
