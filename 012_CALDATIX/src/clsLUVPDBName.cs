/*
 * Gives business-layer access to the LUVPDBName lookup table by creating a new clsDALLUVPDBName on
 * each call and passing a typed DataTable or row, owned by the caller, through by reference. Reads
 * fill the table the caller supplies. Inserts and updates first run clsLUVPDBNameValidate, which
 * can add messages to the caller's list, and reach the data layer only when validation passes.
 * Each write comes in two forms: one without connection arguments, and one that takes the caller's
 * SqlConnection and SqlTransaction so the write joins work the caller controls. No state is kept
 * between calls.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Data;
using System.Data.SqlClient;
using DraleRix;
using BELNETIX;

namespace CALDATIX
{
    /// <summary>
    /// Declares no fields, so an instance can be created for each use. Every public method rethrows
    /// whatever it catches, so a failure reaches the caller as an exception rather than as a false
    /// result.
    /// </summary>
    public class clsLUVPDBName
    {
        /// <summary>
        /// This method will return The Primary Key from LUVPDBName Table
        /// By Passing The Name of the LUVPDBName
        /// as a String (Drop the Quotes)
        /// </summary>
        /// <param name="rdtLUVPDBName">Ref DataTable LUVPDBName</param>
        /// <param name="vstrVPDBName">LUVPDBName name to Search LUVPDBName</param>
        /// <param name="rlngPKLUVPDBName">Primary Key of LUVPDBName</param>
        /// <returns>True if the LUVPDBName was found</returns>
        public bool GetPKFromLUVPDBNameName(ref dstLUVPDBName.tblLUVPDBNameDataTable rdtLUVPDBName,
                                             string vstrVPDBName, ref int rlngPKLUVPDBName)
        {

            // The initial true is overwritten by the select result before it is returned, so the
            // data layer alone decides the outcome.
            bool rblnReturn = true;
            clsDALLUVPDBName rclsDALLUVPDBName = new clsDALLUVPDBName();
            try
            {

                rblnReturn = rclsDALLUVPDBName.SelectPKFromLUVPDBName(ref rdtLUVPDBName,
                                                                              vstrVPDBName);
                if (rblnReturn)
                {
                    // Only the first row is read. If the name matched several rows, their later
                    // keys are ignored. The cast and index rely on the select returning true only
                    // when it has loaded at least one row into the table.
                    dstLUVPDBName.tblLUVPDBNameRow drLUVPDBName = (dstLUVPDBName.tblLUVPDBNameRow)rdtLUVPDBName.Rows[0];
                    // The caller's variable is written only on success. On a false result it keeps
                    // whatever value was passed in, so callers must check the return value before
                    // using the key.
                    rlngPKLUVPDBName = drLUVPDBName.lngPKLUVPDBName;

                }
            }
            catch (SqlException)
            {
                rblnReturn = false;
                // A bare throw passes the original exception on with its stack trace intact.
                throw;
            }
            catch (Exception)
            {
                rblnReturn = false;
                throw;
            }
            return rblnReturn;

        }
        /// <summary>
        /// Fills the caller's table with the row whose key equals vintPK and returns the data
        /// layer's flag unchanged. What a missing key produces is decided inside clsDALLUVPDBName.
        /// </summary>
        public bool GetLUVPDBNameRow(int vintPK,
                                              ref dstLUVPDBName.tblLUVPDBNameDataTable rdtLUVPDBName)
        {

            bool rblnReturn = true;
            clsDALLUVPDBName rclsDALLUVPDBName = new clsDALLUVPDBName();
            try
            {
                rblnReturn = rclsDALLUVPDBName.SelectRow(vintPK,
                                                                  ref rdtLUVPDBName);
            }
            catch (SqlException SQLex)
            {
                rblnReturn = false;
                throw SQLex;
            }
            catch (Exception Ex)
            {
                rblnReturn = false;
                throw Ex;
            }
            return rblnReturn;
        }
        /// <summary>
        /// Loads every LUVPDBName row into the supplied table. Because the table is passed by ref,
        /// the caller sees whatever table reference the data layer leaves in the variable.
        /// </summary>
        public bool GetLUVPDBNameRows(ref dstLUVPDBName.tblLUVPDBNameDataTable rdtLUVPDBName)
        {

            bool rblnReturn = true;
            clsDALLUVPDBName rclsDALLUVPDBName = new clsDALLUVPDBName();
            try
            {
                rblnReturn = rclsDALLUVPDBName.SelectRows(ref rdtLUVPDBName);
            }
            catch (SqlException SQLex)
            {
                rblnReturn = false;
                throw SQLex;
            }
            catch (Exception Ex)
            {
                rblnReturn = false;
                throw Ex;
            }
            return rblnReturn;
        }
        /// <summary>
        /// Deletes one row by primary key. No existence check or validation is made here, so the
        /// result is only what the data layer reports.
        /// </summary>
        public bool DeleteLUVPDBNameRow(int vintPK)
        {

            bool rblnReturn = true;
            clsDALLUVPDBName rclsDALLUVPDBName = new clsDALLUVPDBName();
            try
            {
                rblnReturn = rclsDALLUVPDBName.DeleteRow(vintPK);
            }
            catch (SqlException SQLex)
            {
                rblnReturn = false;
                throw SQLex;
            }
            catch (Exception Ex)
            {
                rblnReturn = false;
                throw Ex;
            }
            return rblnReturn;
        }
        /// <summary>
        /// Takes no filter and forwards straight to DeleteRows, so how many rows are removed is
        /// decided entirely in the data layer.
        /// </summary>
        public bool DeleteLUVPDBNameRows()
        {
            bool rblnReturn = true;
            clsDALLUVPDBName rclsDALLUVPDBName = new clsDALLUVPDBName();
            try
            {
                rblnReturn = rclsDALLUVPDBName.DeleteRows();
            }
            catch (SqlException SQLex)
            {
                rblnReturn = false;
                throw SQLex;
            }
            catch (Exception Ex)
            {
                rblnReturn = false;
                throw Ex;
            }
            return rblnReturn;
        }
        /// <summary>
        /// Validation runs first and may append messages to rlsBLLMessage. When it fails, the data
        /// layer is never called, false is returned and rintPKRowJustInserted keeps the caller's
        /// value.
        /// </summary>
        public bool InsertRow(dstLUVPDBName.tblLUVPDBNameRow vdrLUVPDBName, ref int rintPKRowJustInserted,
                                     ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool rblnReturn = true;
            clsDALLUVPDBName rclsDALLUVPDBName = new clsDALLUVPDBName();
            clsLUVPDBNameValidate rclsLUVPDBNameValidate = new clsLUVPDBNameValidate();
            try
            {
                if (rclsLUVPDBNameValidate.ValidateLUVPDBName(vdrLUVPDBName, ref rlsBLLMessage))
                {
                    // rintPKRowJustInserted goes to the data layer by ref, which is the only way
                    // the new key gets back to the caller.
                    rblnReturn = rclsDALLUVPDBName.InsertRow(vdrLUVPDBName, ref rintPKRowJustInserted);
                }
                else
                {
                    rblnReturn = false;
                }
            }
            catch (SqlException SQLex)
            {
                rblnReturn = false;
                throw SQLex;
            }
            catch (Exception Ex)
            {
                rblnReturn = false;
                throw Ex;
            }
            return rblnReturn;
        }
        /// <summary>
        /// Uses the same validate-then-insert steps as the first InsertRow, but passes the caller's
        /// connection and transaction by ref so the insert runs inside the caller's work. Nothing
        /// here commits or rolls back.
        /// </summary>
        public bool InsertRow(dstLUVPDBName.tblLUVPDBNameRow vdrLUVPDBName, ref int rintPKRowJustInserted,
                                      ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool rblnReturn = true;
            clsDALLUVPDBName rclsDALLUVPDBName = new clsDALLUVPDBName();
            clsLUVPDBNameValidate rclsLUVPDBNameValidate = new clsLUVPDBNameValidate();
            try
            {
                if (rclsLUVPDBNameValidate.ValidateLUVPDBName(vdrLUVPDBName, ref rlsBLLMessage))
                {
                    rblnReturn = rclsDALLUVPDBName.InsertRow(vdrLUVPDBName, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    rblnReturn = false;
                }
            }
            catch (SqlException SQLex)
            {
                rblnReturn = false;
                throw SQLex;
            }
            catch (Exception Ex)
            {
                rblnReturn = false;
                throw Ex;
            }
            return rblnReturn;
        }
        /// <summary>
        /// Validates the row and, only if it passes, asks the data layer to update it. No key is
        /// passed separately, so which row changes comes from the row object itself.
        /// </summary>
        public bool UpdateRow(dstLUVPDBName.tblLUVPDBNameRow vdrLUVPDBName, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool rblnReturn = true;
            clsDALLUVPDBName rclsDALLUVPDBName = new clsDALLUVPDBName();
            clsLUVPDBNameValidate rclsLUVPDBNameValidate = new clsLUVPDBNameValidate();
            try
            {
                if (rclsLUVPDBNameValidate.ValidateLUVPDBName(vdrLUVPDBName, ref rlsBLLMessage))
                {
                    rblnReturn = rclsDALLUVPDBName.UpdateRow(vdrLUVPDBName);
                }
                else
                {
                    rblnReturn = false;
                }
            }
            catch (SqlException SQLex)
            {
                rblnReturn = false;
                throw SQLex;
            }
            catch (Exception Ex)
            {
                rblnReturn = false;
                throw Ex;
            }
            return rblnReturn;
        }
        /// <summary>
        /// Transactional form of UpdateRow. The caller supplies the connection and transaction the
        /// data layer uses and remains responsible for ending the transaction.
        /// </summary>
        public bool UpdateRow(dstLUVPDBName.tblLUVPDBNameRow vdrLUVPDBName, ref List<clsBLLMessage> rlsBLLMessage,
                                      ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool rblnReturn = true;
            clsDALLUVPDBName rclsDALLUVPDBName = new clsDALLUVPDBName();
            clsLUVPDBNameValidate rclsLUVPDBNameValidate = new clsLUVPDBNameValidate();
            try
            {
                if (rclsLUVPDBNameValidate.ValidateLUVPDBName(vdrLUVPDBName, ref rlsBLLMessage))
                {
                    rblnReturn = rclsDALLUVPDBName.UpdateRow(vdrLUVPDBName, ref rcnn, ref rtrn);
                }
                else
                {
                    rblnReturn = false;
                }
            }
            catch (SqlException SQLex)
            {
                rblnReturn = false;
                throw SQLex;
            }
            catch (Exception Ex)
            {
                rblnReturn = false;
                throw Ex;
            }
            return rblnReturn;
        }
        /// <summary>
        /// Chooses the write from the row's own key. With lngPKLUVPDBName 12 it updates row 12;
        /// with 0 or a negative value it inserts, and the new key returns through
        /// rintPKRowJustInserted. Unlike InsertRow and UpdateRow it never calls
        /// clsLUVPDBNameValidate, so rlsBLLMessage is left as passed.
        /// </summary>
        public bool SaveRow(dstLUVPDBName.tblLUVPDBNameRow vdrLUVPDBName, ref int rintPKRowJustInserted,
                                     ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool rblnReturn = true;
            clsDALLUVPDBName rclsDALLUVPDBName = new clsDALLUVPDBName();
            try
            {
                if (vdrLUVPDBName.lngPKLUVPDBName > 0)
                {
                    rblnReturn = rclsDALLUVPDBName.UpdateRow(vdrLUVPDBName);
                }
                else
                {
                    rblnReturn = rclsDALLUVPDBName.InsertRow(vdrLUVPDBName, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException SQLex)
            {
                rblnReturn = false;
                throw SQLex;
            }
            catch (Exception Ex)
            {
                rblnReturn = false;
                throw Ex;
            }
            return rblnReturn;
        }
        /// <summary>
        /// Transaction-bound SaveRow with the same key test. Both branches hand the caller's
        /// connection and transaction to the data layer, and the update branch leaves
        /// rintPKRowJustInserted untouched.
        /// </summary>
        public bool SaveRow(dstLUVPDBName.tblLUVPDBNameRow vdrLUVPDBName, ref int rintPKRowJustInserted,
                                      ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool rblnReturn = true;
            clsDALLUVPDBName rclsDALLUVPDBName = new clsDALLUVPDBName();
            try
            {
                if (vdrLUVPDBName.lngPKLUVPDBName > 0)
                {
                    rblnReturn = rclsDALLUVPDBName.UpdateRow(vdrLUVPDBName, ref rcnn, ref rtrn);
                }
                else
                {
                    rblnReturn = rclsDALLUVPDBName.InsertRow(vdrLUVPDBName, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException SQLex)
            {
                rblnReturn = false;
                throw SQLex;
            }
            catch (Exception Ex)
            {
                rblnReturn = false;
                throw Ex;
            }
            return rblnReturn;
        }
    }
}
