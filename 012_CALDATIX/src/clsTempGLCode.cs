/*
 * Business-layer wrapper over clsDALTempGLCode. Each method builds a new data-access object,
 * forwards its arguments and returns the data layer's bool. InsertRow and UpdateRow run
 * clsTempGLCodeValidate first and return false when it fails. SaveRow picks update or insert from
 * lngPKTempGLCode and calls the data layer directly. Overloads taking rcnn and rtrn pass them
 * through so writes join the caller's transaction, lookups and deletes can also filter by
 * division, department or location key, and caught exceptions are rethrown after the flag is
 * cleared.
 */
using System;
using System.Collections.Generic;
using BELNETIX;
using CALLENEX;

namespace CALDATIX
{
    public class clsTempGLCode
    {
        /// <summary>
        /// Fills rdtTempGLCode with the row keyed by vintPK. On a normal return, the flag holds
        /// SelectRow's result rather than its starting value of true.
        /// </summary>
        public bool GetTempGLCodeRow(int vintPK, ref dstTempGLCode.tblTempGLCodeDataTable rdtTempGLCode)
        {
            bool mblnRowFound = true;
            clsDALTempGLCode mclsDALTempGLCode = new clsDALTempGLCode();

            try
            {
                mblnRowFound = mclsDALTempGLCode.SelectRow(vintPK, ref rdtTempGLCode);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                // The SqlException goes straight back to the caller, so this branch never produces
                // a false return.
                mblnRowFound = false;
                throw ex;
            }
            catch (Exception ex)
            {
                // Any other exception follows the same route: the flag is cleared, then the
                // exception is rethrown.
                mblnRowFound = false;
                throw ex;
            }

            return mblnRowFound;
        }
        /// <summary>
        /// Loads whatever SelectRows returns into rdtTempGLCode. What an empty result returns is
        /// decided by the data layer.
        /// </summary>
        public bool GetTempGLCodeRows(ref dstTempGLCode.tblTempGLCodeDataTable rdtTempGLCode)
        {
            bool mblnRowsFound = true;
            clsDALTempGLCode mclsDALTempGLCode = new clsDALTempGLCode();

            try
            {
                mblnRowsFound = mclsDALTempGLCode.SelectRows(ref rdtTempGLCode);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                mblnRowsFound = false;
                throw ex;
            }
            catch (Exception ex)
            {
                mblnRowsFound = false;
                throw ex;
            }

            return mblnRowsFound;
        }
        /// <summary>
        /// Deletes by primary key through DeleteRow, with no validation or existence check at this
        /// level.
        /// </summary>
        public bool DeleteTempGLCodeRow(int vintPK)
        {
            bool mblnDeleteRow = true;
            clsDALTempGLCode mclsDALTempGLCode = new clsDALTempGLCode();

            try
            {
                mblnDeleteRow = mclsDALTempGLCode.DeleteRow(vintPK);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                mblnDeleteRow = false;
                throw ex;
            }
            catch (Exception ex)
            {
                mblnDeleteRow = false;
                throw ex;
            }

            return mblnDeleteRow;
        }
        /// <summary>
        /// Takes no filter argument, so DeleteRows alone sets the scope of the delete.
        /// </summary>
        public bool DeleteTempGLCodeRows()
        {
            bool mblnDeleteRows = true;
            clsDALTempGLCode mclsDALTempGLCode = new clsDALTempGLCode();

            try
            {
                mblnDeleteRows = mclsDALTempGLCode.DeleteRows();
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                mblnDeleteRows = false;
                throw ex;
            }
            catch (Exception ex)
            {
                mblnDeleteRows = false;
                throw ex;
            }

            return mblnDeleteRows;
        }
        /// <summary>
        /// Inserts only when ValidateTempGLCode returns true. If it fails, the method returns
        /// false, no SQL runs, and rintPKRowJustInserted keeps the caller's value.
        /// </summary>
        public bool InsertRow(dstTempGLCode.tblTempGLCodeRow vdrTempGLCode, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool mblnSuccess = true;
            clsDALTempGLCode mclsDALTempGLCode = new clsDALTempGLCode();
            clsTempGLCodeValidate mclsTempGLCodeValidate = new clsTempGLCodeValidate();

            try 
            {
                // The caller's rlsBLLMessage is passed by ref, so any messages the validator
                // records stay in the caller's list after a false return.
                if (mclsTempGLCodeValidate.ValidateTempGLCode(vdrTempGLCode, ref rlsBLLMessage) == true) 
                {
                    mblnSuccess = mclsDALTempGLCode.InsertRow(vdrTempGLCode, ref rintPKRowJustInserted);
                }
                else 
                {
                    mblnSuccess = false;
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                mblnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                mblnSuccess = false;
                throw ex;
            }

            return mblnSuccess;
        }
        /// <summary>
        /// Transactional InsertRow. rcnn and rtrn go to the data layer unchanged, and this method
        /// never opens, commits, rolls back or closes them.
        /// </summary>
        public bool InsertRow(dstTempGLCode.tblTempGLCodeRow vdrTempGLCode, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool mblnSuccess = true;
            clsDALTempGLCode mclsDALTempGLCode = new clsDALTempGLCode();
            clsTempGLCodeValidate mclsTempGLCodeValidate = new clsTempGLCodeValidate();

            try
            {
                if (mclsTempGLCodeValidate.ValidateTempGLCode(vdrTempGLCode, ref rlsBLLMessage) == true)
                {
                    mblnSuccess = mclsDALTempGLCode.InsertRow(vdrTempGLCode, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    mblnSuccess = false;
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                mblnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                mblnSuccess = false;
                throw ex;
            }

            return mblnSuccess;
        }
        /// <summary>
        /// Validates, then updates the row using its own key, so there is no inserted-key output.
        /// </summary>
        public bool UpdateRow(dstTempGLCode.tblTempGLCodeRow vdrTempGLCode, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool mblnSuccess = true;
            clsDALTempGLCode mclsDALTempGLCode = new clsDALTempGLCode();
            clsTempGLCodeValidate mclsTempGLCodeValidate = new clsTempGLCodeValidate();

            try
            {
                if (mclsTempGLCodeValidate.ValidateTempGLCode(vdrTempGLCode, ref rlsBLLMessage) == true)
                {
                    mblnSuccess = mclsDALTempGLCode.UpdateRow(vdrTempGLCode);
                }
                else
                {
                    mblnSuccess = false;
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                mblnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                mblnSuccess = false;
                throw ex;
            }

            return mblnSuccess;
        }
        /// <summary>
        /// Transactional UpdateRow. A validation failure returns false without issuing SQL on rtrn,
        /// which leaves the caller's transaction as it was.
        /// </summary>
        public bool UpdateRow(dstTempGLCode.tblTempGLCodeRow vdrTempGLCode, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool mblnSuccess = true;
            clsDALTempGLCode mclsDALTempGLCode = new clsDALTempGLCode();
            clsTempGLCodeValidate mclsTempGLCodeValidate = new clsTempGLCodeValidate();

            try
            {
                if (mclsTempGLCodeValidate.ValidateTempGLCode(vdrTempGLCode, ref rlsBLLMessage) == true)
                {
                    mblnSuccess = mclsDALTempGLCode.UpdateRow(vdrTempGLCode, ref rcnn, ref rtrn);
                }
                else
                {
                    mblnSuccess = false;
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                mblnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                mblnSuccess = false;
                throw ex;
            }

            return mblnSuccess;
        }
        /// <summary>
        /// Chooses the write from the row's key. Example: lngPKTempGLCode = 15 calls UpdateRow and
        /// leaves rintPKRowJustInserted as passed in, while 0 or -1 calls InsertRow with
        /// rintPKRowJustInserted by ref.
        /// </summary>
        public bool SaveRow(dstTempGLCode.tblTempGLCodeRow vdrTempGLCode, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool mblnSuccess = true;
            clsDALTempGLCode mclsDALTempGLCode = new clsDALTempGLCode();

            try
            {
                if (vdrTempGLCode.lngPKTempGLCode > 0)
                {
                    mblnSuccess = mclsDALTempGLCode.UpdateRow(vdrTempGLCode);
                }
                else
                {
                    mblnSuccess = mclsDALTempGLCode.InsertRow(vdrTempGLCode, ref rintPKRowJustInserted);
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                mblnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                mblnSuccess = false;
                throw ex;
            }

            return mblnSuccess;
        }
        /// <summary>
        /// Transactional SaveRow. It uses the same key test as the other SaveRow, and both branches
        /// run on the caller's rcnn and rtrn.
        /// </summary>
        public bool SaveRow(dstTempGLCode.tblTempGLCodeRow vdrTempGLCode, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool mblnSuccess = true;
            clsDALTempGLCode mclsDALTempGLCode = new clsDALTempGLCode();

            try
            {
                if (vdrTempGLCode.lngPKTempGLCode > 0)
                {
                    mblnSuccess = mclsDALTempGLCode.UpdateRow(vdrTempGLCode, ref rcnn, ref rtrn);
                }
                else
                {
                    mblnSuccess = mclsDALTempGLCode.InsertRow(vdrTempGLCode, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                mblnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                mblnSuccess = false;
                throw ex;
            }

            return mblnSuccess;
        }

        /// <summary>
        /// Fills rdtTempGLCode with the rows that SelectByFKDivision matches for vintFK, and
        /// returns the data layer's flag.
        /// </summary>
        public bool GetRowsByFKDivision(int vintFK, ref dstTempGLCode.tblTempGLCodeDataTable rdtTempGLCode)
        {
            bool mblnRowsFound = true;
            clsDALTempGLCode mclsDALTempGLCode = new clsDALTempGLCode();

            try
            {
                mblnRowsFound = mclsDALTempGLCode.SelectByFKDivision(vintFK, ref rdtTempGLCode);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                mblnRowsFound = false;
                throw ex;
            }
            catch (Exception ex)
            {
                mblnRowsFound = false;
                throw ex;
            }

            return mblnRowsFound;
        }
        /// <summary>
        /// Fills rdtTempGLCode through SelectByFKDepartment for vintFK, in the same way as the
        /// division lookup.
        /// </summary>
        public bool GetRowsByFKDepartment(int vintFK, ref dstTempGLCode.tblTempGLCodeDataTable rdtTempGLCode)
        {
            bool mblnRowsFound = true;
            clsDALTempGLCode mclsDALTempGLCode = new clsDALTempGLCode();

            try
            {
                mblnRowsFound = mclsDALTempGLCode.SelectByFKDepartment(vintFK, ref rdtTempGLCode);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                mblnRowsFound = false;
                throw ex;
            }
            catch (Exception ex)
            {
                mblnRowsFound = false;
                throw ex;
            }

            return mblnRowsFound;
        }
        /// <summary>
        /// Fills rdtTempGLCode through SelectByFKLocation for vintFK. The result is the data
        /// layer's flag.
        /// </summary>
        public bool GetRowsByFKLocation(int vintFK, ref dstTempGLCode.tblTempGLCodeDataTable rdtTempGLCode)
        {
            bool mblnRowsFound = true;
            clsDALTempGLCode mclsDALTempGLCode = new clsDALTempGLCode();

            try
            {
                mblnRowsFound = mclsDALTempGLCode.SelectByFKLocation(vintFK, ref rdtTempGLCode);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                mblnRowsFound = false;
                throw ex;
            }
            catch (Exception ex)
            {
                mblnRowsFound = false;
                throw ex;
            }

            return mblnRowsFound;
        }
        /// <summary>
        /// Removes the rows linked to vintFK through DeleteByFKDivision, with no check here that
        /// the key exists.
        /// </summary>
        public bool DeleteRowsByFKDivision(int vintFK)
        {
            bool mblnDeleteRows = true;
            clsDALTempGLCode mclsDALTempGLCode = new clsDALTempGLCode();

            try
            {
                mblnDeleteRows = mclsDALTempGLCode.DeleteByFKDivision(vintFK);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                mblnDeleteRows = false;
                throw ex;
            }
            catch (Exception ex)
            {
                mblnDeleteRows = false;
                throw ex;
            }

            return mblnDeleteRows;
        }
        /// <summary>
        /// Removes the rows linked to vintFK through DeleteByFKDepartment. The result is the data
        /// layer's flag.
        /// </summary>
        public bool DeleteRowsByFKDepartment(int vintFK)
        {
            bool mblnDeleteRows = true;
            clsDALTempGLCode mclsDALTempGLCode = new clsDALTempGLCode();

            try
            {
                mblnDeleteRows = mclsDALTempGLCode.DeleteByFKDepartment(vintFK);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                mblnDeleteRows = false;
                throw ex;
            }
            catch (Exception ex)
            {
                mblnDeleteRows = false;
                throw ex;
            }

            return mblnDeleteRows;
        }
        /// <summary>
        /// Removes the rows linked to vintFK through DeleteByFKLocation, in the same way as the
        /// other foreign-key deletes.
        /// </summary>
        public bool DeleteRowsByFKLocation(int vintFK)
        {
            bool mblnDeleteRows = true;
            clsDALTempGLCode mclsDALTempGLCode = new clsDALTempGLCode();

            try
            {
                mblnDeleteRows = mclsDALTempGLCode.DeleteByFKLocation(vintFK);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                mblnDeleteRows = false;
                throw ex;
            }
            catch (Exception ex)
            {
                mblnDeleteRows = false;
                throw ex;
            }

            return mblnDeleteRows;
        }
    }
}
