using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using BELNETIX;
using System.Windows.Forms;
using DraleRix;

namespace CALDATIX
{
    /// <summary>
    /// Summary description for CALDATIX::EmployeeSharedPL
    /// </summary>
    public class clsEmployeeSharedPL
    {
        /// <summary>
        /// REASON:				For retrieving the EmployeeSharedPL row for the particular PK
        ///                 as supplied as the parameter
        /// PARAMETERS:     1 vintPK     PK to generate data
        /// PARAMETERS:     2 rdtEmployeeSharedPL Data table to be returned
        /// RETURNS:        True or False, populates dataset
        /// </summary>
        public bool GetEmployeeSharedPLRow(int vintPK, ref dstEmployeeSharedPL.tblEmployeeSharedPLDataTable rdtEmployeeSharedPL)
        {
            // The result comes from the data layer. Both catch blocks rethrow, so false means only
            // that SelectRow returned false.
            bool bolSucceed = true;
            clsDALEmployeeSharedPL dalEmployeeSharedPL = new clsDALEmployeeSharedPL();
            try
            {
                // The table is passed by ref and may be replaced, so read rdtEmployeeSharedPL
                // after the call.
                bolSucceed = dalEmployeeSharedPL.SelectRow(vintPK, ref rdtEmployeeSharedPL);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                bolSucceed = false;
                // Rethrown, so this false never reaches the caller.
                throw (ex);
            }
            catch (Exception ex)
            {
                bolSucceed = false;
                throw (ex);
            }
            return bolSucceed;
        }

        /// <summary>
        /// REASON:				For retrieving all EmployeeSharedPL rows
        /// PARAMETERS:     1 rdtEmployeeSharedPL Data table to be returned
        /// RETURNS:        True or False, populates dataset
        /// </summary>
        public bool GetEmployeeSharedPLRows(ref dstEmployeeSharedPL.tblEmployeeSharedPLDataTable rdtEmployeeSharedPL)
        {
            bool bolSucceed = true;
            clsDALEmployeeSharedPL dalEmployeeSharedPL = new clsDALEmployeeSharedPL();
            try
            {
                // Fills the table with every EmployeeSharedPL row, without filtering by employee.
                bolSucceed = dalEmployeeSharedPL.SelectRows(ref rdtEmployeeSharedPL);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                bolSucceed = false;
                throw (ex);
            }
            catch (Exception ex)
            {
                bolSucceed = false;
                throw (ex);
            }
            return bolSucceed;
        }

        /// <summary>
        /// REASON:				For deleting exactly one row as identified by the supplied PK
        /// PARAMETERS:     1 vintPK     PK to identify the row for deletion
        /// RETURNS:        True or False, row deleted
        /// </summary>
        public bool DeleteEmployeeSharedPLRow(int vintPK)
        {
            bool bolSucceed = true;
            clsDALEmployeeSharedPL dalEmployeeSharedPL = new clsDALEmployeeSharedPL();
            try
            {
                // Deletes at most the row with this PK. A missing PK is reported by whatever
                // DeleteRow returns.
                bolSucceed = dalEmployeeSharedPL.DeleteRow(vintPK);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                bolSucceed = false;
                throw (ex);
            }
            catch (Exception ex)
            {
                bolSucceed = false;
                throw (ex);
            }
            return bolSucceed;
        }

        /// <summary>
        /// REASON:				For deleting all the EmployeeSharedPL records
        /// PARAMETERS:     none
        /// RETURNS:        True or False, rows deleted
        /// </summary>
        public bool DeleteEmployeeSharedPLRows()
        {
            bool bolSucceed = true;
            clsDALEmployeeSharedPL dalEmployeeSharedPL = new clsDALEmployeeSharedPL();
            try
            {
                // Removes every EmployeeSharedPL row for all employees in one call.
                bolSucceed = dalEmployeeSharedPL.DeleteRows();
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                bolSucceed = false;
                throw (ex);
            }
            catch (Exception ex)
            {
                bolSucceed = false;
                throw (ex);
            }
            return bolSucceed;
        }

        /// <summary>
        /// REASON:				For adding a new EmployeeSharedPL row to the back end 
        /// PARAMETERS:     1 vdrEmployeeSharedPL         Row to insert
        /// PARAMETERS:     2 ref rintPKRowJustInserted   PK of the inserted row
        /// PARAMETERS:     3 ref rlsBLLMessage           Encapsulated List of errors
        /// RETURNS:        True or False, inserts row
        /// </summary>
        public bool InsertRow(
            dstEmployeeSharedPL.tblEmployeeSharedPLRow vdrEmployeeSharedPL,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool bolSucceed = true;
            clsDALEmployeeSharedPL dalEmployeeSharedPL = new clsDALEmployeeSharedPL();
            clsEmployeeSharedPLValidate bllEmployeeSharedPLValidate = new clsEmployeeSharedPLValidate();
            try
            {
                // Validation runs first. Messages already in rlsBLLMessage block the insert and
                // leave rintPKRowJustInserted unchanged.
                if (bllEmployeeSharedPLValidate.ValidateEmployeeSharedPL(vdrEmployeeSharedPL, ref rlsBLLMessage))
                {
                    bolSucceed = dalEmployeeSharedPL.InsertRow(vdrEmployeeSharedPL, ref rintPKRowJustInserted);
                }
                else
                {
                    // Nothing is written. The caller reads the reasons from rlsBLLMessage.
                    bolSucceed = false;
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                bolSucceed = false;
                throw (ex);
            }
            catch (Exception ex)
            {
                bolSucceed = false;
                throw (ex);
            }
            return bolSucceed;
        }

        /// <summary>
        /// REASON:				For adding a new EmployeeSharedPL row to the back end with use of connection and transaction
        /// PARAMETERS:     1 vdrEmployeeSharedPL         Row to insert
        /// PARAMETERS:     2 ref rintPKRowJustInserted   PK of the inserted row
        /// PARAMETERS:     3 ref rlsBLLMessage           Encapsulated List of errors
        /// PARAMETERS:     4 ref rcnn                    Encapsulated sql connection which is being used
        /// PARAMETERS:     5 ref rtrn                    Encapsulated sql transaction which is being used
        /// RETURNS:        True or False, inserts row
        /// </summary>
        public bool InsertRow(
            dstEmployeeSharedPL.tblEmployeeSharedPLRow vdrEmployeeSharedPL,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {
            bool bolSucceed = true;
            clsDALEmployeeSharedPL dalEmployeeSharedPL = new clsDALEmployeeSharedPL();
            clsEmployeeSharedPLValidate bllEmployeeSharedPLValidate = new clsEmployeeSharedPLValidate();
            try
            {
                // The validator must pass before the row joins the caller's transaction.
                if (bllEmployeeSharedPLValidate.ValidateEmployeeSharedPL(vdrEmployeeSharedPL, ref rlsBLLMessage))
                {
                    // Runs on the caller's connection and transaction. Commit, rollback and
                    // closing belong to the caller.
                    bolSucceed = dalEmployeeSharedPL.InsertRow(vdrEmployeeSharedPL, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    // Validation failed, so nothing is written. Any rollback is left to the
                    // caller.
                    bolSucceed = false;
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                bolSucceed = false;
                throw (ex);
            }
            catch (Exception ex)
            {
                bolSucceed = false;
                throw (ex);
            }
            return bolSucceed;
        }

        /// <summary>
        /// REASON:				For updating a row on the back end with the supplied modified row
        /// PARAMETERS:     1 vdrEmployeeSharedPL         Row to update
        /// PARAMETERS:     2 ref rlsBLLMessage           Encapsulated List of errors
        /// RETURNS:        True or False, updates the back end data store
        /// </summary>
        public bool UpdateRow(
            dstEmployeeSharedPL.tblEmployeeSharedPLRow vdrEmployeeSharedPL,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool bolSucceed = true;
            clsDALEmployeeSharedPL dalEmployeeSharedPL = new clsDALEmployeeSharedPL();
            clsEmployeeSharedPLValidate bllEmployeeSharedPLValidate = new clsEmployeeSharedPLValidate();
            try
            {
                // A message already in the list stops the update before the data layer is reached.
                if (bllEmployeeSharedPLValidate.ValidateEmployeeSharedPL(vdrEmployeeSharedPL, ref rlsBLLMessage))
                {
                    bolSucceed = dalEmployeeSharedPL.UpdateRow(vdrEmployeeSharedPL);
                }
                else
                {
                    bolSucceed = false;
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                bolSucceed = false;
                throw (ex);
            }
            catch (Exception ex)
            {
                bolSucceed = false;
                throw (ex);
            }
            return bolSucceed;
        }

        /// <summary>
        /// REASON:				For updating a row with use of connection and transaction on the back end 
        ///                 with the supplied modified row
        /// PARAMETERS:     1 vdrEmployeeSharedPL         Row to update
        /// PARAMETERS:     2 ref rlsBLLMessage           Encapsulated List of errors
        /// PARAMETERS:     3 ref rcnn                    Encapsulated sql connection which is being used
        /// PARAMETERS:     4 ref rtrn                    Encapsulated sql transaction which is being used
        /// RETURNS:        True or False, updates the back end data store
        /// </summary>
        public bool UpdateRow(
            dstEmployeeSharedPL.tblEmployeeSharedPLRow vdrEmployeeSharedPL,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {
            bool bolSucceed = true;
            clsDALEmployeeSharedPL dalEmployeeSharedPL = new clsDALEmployeeSharedPL();
            clsEmployeeSharedPLValidate bllEmployeeSharedPLValidate = new clsEmployeeSharedPLValidate();
            try
            {
                if (bllEmployeeSharedPLValidate.ValidateEmployeeSharedPL(vdrEmployeeSharedPL, ref rlsBLLMessage))
                {
                    // Uses the caller's connection and transaction. This method neither commits
                    // nor rolls back.
                    bolSucceed = dalEmployeeSharedPL.UpdateRow(vdrEmployeeSharedPL, ref rcnn, ref rtrn);
                }
                else
                {
                    bolSucceed = false;
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                bolSucceed = false;
                throw (ex);
            }
            catch (Exception ex)
            {
                bolSucceed = false;
                throw (ex);
            }
            return bolSucceed;
        }

        /// <summary>
        /// REASON:				For saving a row on the back end: updates when it has a PK, otherwise inserts
        /// PARAMETERS:     1 vdrEmployeeSharedPL         Row to save
        /// PARAMETERS:     2 ref rintPKRowJustInserted   PK of the inserted row
        /// PARAMETERS:     3 ref rlsBLLMessage           Encapsulated List of errors
        /// RETURNS:        True or False, saves the back end data store
        /// </summary>
        public bool SaveRow(
            dstEmployeeSharedPL.tblEmployeeSharedPLRow vdrEmployeeSharedPL,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool bolSucceed = true;
            clsDALEmployeeSharedPL dalEmployeeSharedPL = new clsDALEmployeeSharedPL();
            try
            {
                // A PK of zero or below means insert; any positive PK means update. The row must
                // first pass clsEmployeeSharedPLValidate, as in InsertRow and UpdateRow.
                clsEmployeeSharedPLValidate bllEmployeeSharedPLValidate = new clsEmployeeSharedPLValidate();
                if (!bllEmployeeSharedPLValidate.ValidateEmployeeSharedPL(vdrEmployeeSharedPL, ref rlsBLLMessage))
                {
                    bolSucceed = false;
                }
                else if (vdrEmployeeSharedPL.lngPKEmployeeSharedPL > 0)
                {
                    bolSucceed = dalEmployeeSharedPL.UpdateRow(vdrEmployeeSharedPL);
                }
                else
                {
                    // rintPKRowJustInserted is set only here. After an update it keeps the value
                    // the caller passed in.
                    bolSucceed = dalEmployeeSharedPL.InsertRow(vdrEmployeeSharedPL, ref rintPKRowJustInserted);
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                bolSucceed = false;
                throw (ex);
            }
            catch (Exception ex)
            {
                bolSucceed = false;
                throw (ex);
            }
            return bolSucceed;
        }

        /// <summary>
        /// REASON:				For saving a row on the back end with connection and transaction:
        ///                 updates when it has a PK, otherwise inserts
        /// PARAMETERS:     1 vdrEmployeeSharedPL         Row to save
        /// PARAMETERS:     2 ref rintPKRowJustInserted   PK of the inserted row
        /// PARAMETERS:     3 ref rlsBLLMessage           Encapsulated List of errors
        /// PARAMETERS:     4 ref rcnn                    Encapsulated sql connection which is being used
        /// PARAMETERS:     5 ref rtrn                    Encapsulated sql transaction which is being used
        /// RETURNS:        True or False, saves the back end data store
        /// </summary>
        public bool SaveRow(
            dstEmployeeSharedPL.tblEmployeeSharedPLRow vdrEmployeeSharedPL,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {
            bool bolSucceed = true;
            clsDALEmployeeSharedPL dalEmployeeSharedPL = new clsDALEmployeeSharedPL();
            try
            {
                // Same rule as the plain SaveRow: a positive lngPKEmployeeSharedPL means update,
                // otherwise insert. Validation runs first, and both branches use the caller's
                // transaction.
                clsEmployeeSharedPLValidate bllEmployeeSharedPLValidate = new clsEmployeeSharedPLValidate();
                if (!bllEmployeeSharedPLValidate.ValidateEmployeeSharedPL(vdrEmployeeSharedPL, ref rlsBLLMessage))
                {
                    bolSucceed = false;
                }
                else if (vdrEmployeeSharedPL.lngPKEmployeeSharedPL > 0)
                {
                    bolSucceed = dalEmployeeSharedPL.UpdateRow(vdrEmployeeSharedPL, ref rcnn, ref rtrn);
                }
                else
                {
                    // The returned PK only lasts if the caller later commits rtrn.
                    bolSucceed = dalEmployeeSharedPL.InsertRow(vdrEmployeeSharedPL, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                bolSucceed = false;
                throw (ex);
            }
            catch (Exception ex)
            {
                bolSucceed = false;
                throw (ex);
            }
            return bolSucceed;
        }


        /// <summary>
        /// REASON:			For retrieving all EmployeeSharedPL rows based on FKEmployee
        /// PARAMETERS:     1 vintFK     Given FK
        /// PARAMETERS:     2 rdtEmployeeSharedPL Data table to be returned
        /// RETURNS:        True or False, populates dataset
        /// </summary>
        public bool GetRowsByFKEmployee(int vintFK, ref dstEmployeeSharedPL.tblEmployeeSharedPLDataTable rdtEmployeeSharedPL)
        {
            bool bolSucceed = true;
            clsDALEmployeeSharedPL dalEmployeeSharedPL = new clsDALEmployeeSharedPL();
            try
            {
                // Returns only rows for this employee FK. Zero rows is still a normal outcome.
                bolSucceed = dalEmployeeSharedPL.SelectByFKEmployee(vintFK, ref rdtEmployeeSharedPL);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                bolSucceed = false;
                throw (ex);
            }
            catch (Exception ex)
            {
                bolSucceed = false;
                throw (ex);
            }
            return bolSucceed;
        }
        /// <summary>
        /// REASON:			For retrieving all EmployeeSharedPL rows based on FKPartnerDetails
        /// PARAMETERS:     1 vintFK     Given FK
        /// PARAMETERS:     2 rdtEmployeeSharedPL Data table to be returned
        /// RETURNS:        True or False, populates dataset
        /// </summary>
        public bool GetRowsByFKPartnerDetails(int vintFK, ref dstEmployeeSharedPL.tblEmployeeSharedPLDataTable rdtEmployeeSharedPL)
        {
            bool bolSucceed = true;
            clsDALEmployeeSharedPL dalEmployeeSharedPL = new clsDALEmployeeSharedPL();
            try
            {
                // Returns only rows linked to this FKPartnerDetails.
                bolSucceed = dalEmployeeSharedPL.SelectByFKPartnerDetails(vintFK, ref rdtEmployeeSharedPL);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                bolSucceed = false;
                throw (ex);
            }
            catch (Exception ex)
            {
                bolSucceed = false;
                throw (ex);
            }
            return bolSucceed;
        }
        /// <summary>
        /// REASON:			For retrieving all EmployeeSharedPL rows based on FKRTILog
        /// PARAMETERS:     1 vintFK     Given FK
        /// PARAMETERS:     2 rdtEmployeeSharedPL Data table to be returned
        /// RETURNS:        True or False, populates dataset
        /// </summary>
        public bool GetRowsByFKRTILog(int vintFK, ref dstEmployeeSharedPL.tblEmployeeSharedPLDataTable rdtEmployeeSharedPL)
        {
            bool bolSucceed = true;
            clsDALEmployeeSharedPL dalEmployeeSharedPL = new clsDALEmployeeSharedPL();
            try
            {
                // Returns only rows linked to this FKRTILog.
                bolSucceed = dalEmployeeSharedPL.SelectByFKRTILog(vintFK, ref rdtEmployeeSharedPL);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                bolSucceed = false;
                throw (ex);
            }
            catch (Exception ex)
            {
                bolSucceed = false;
                throw (ex);
            }
            return bolSucceed;
        }


        /// <summary>
        /// REASON:			For deleting row(s) as identified by the supplied FKEmployee
        /// PARAMETERS:     1 vintFK     FK for the table
        /// RETURNS:        True or False, row deleted
        /// </summary>
        public bool DeleteRowsByFKEmployee(int vintFK)
        {
            bool bolSucceed = true;
            clsDALEmployeeSharedPL dalEmployeeSharedPL = new clsDALEmployeeSharedPL();
            try
            {
                // Deletes every shared parental leave row for this employee, which may be none or
                // many.
                bolSucceed = dalEmployeeSharedPL.DeleteByFKEmployee(vintFK);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                bolSucceed = false;
                throw (ex);
            }
            catch (Exception ex)
            {
                bolSucceed = false;
                throw (ex);
            }
            return bolSucceed;
        }
        /// <summary>
        /// REASON:			For deleting row(s) as identified by the supplied FKPartnerDetails
        /// PARAMETERS:     1 vintFK     FK for the table
        /// RETURNS:        True or False, row deleted
        /// </summary>
        public bool DeleteRowsByFKPartnerDetails(int vintFK)
        {
            bool bolSucceed = true;
            clsDALEmployeeSharedPL dalEmployeeSharedPL = new clsDALEmployeeSharedPL();
            try
            {
                // Deletes every row linked to this FKPartnerDetails, which may be none or many.
                bolSucceed = dalEmployeeSharedPL.DeleteByFKPartnerDetails(vintFK);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                bolSucceed = false;
                throw (ex);
            }
            catch (Exception ex)
            {
                bolSucceed = false;
                throw (ex);
            }
            return bolSucceed;
        }
        /// <summary>
        /// REASON:			For deleting row(s) as identified by the supplied FKRTILog
        /// PARAMETERS:     1 vintFK     FK for the table
        /// RETURNS:        True or False, row deleted
        /// </summary>
        public bool DeleteRowsByFKRTILog(int vintFK)
        {
            bool bolSucceed = true;
            clsDALEmployeeSharedPL dalEmployeeSharedPL = new clsDALEmployeeSharedPL();
            try
            {
                // Deletes every row linked to this FKRTILog, which may be none or many.
                bolSucceed = dalEmployeeSharedPL.DeleteByFKRTILog(vintFK);
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                bolSucceed = false;
                throw (ex);
            }
            catch (Exception ex)
            {
                bolSucceed = false;
                throw (ex);
            }
            return bolSucceed;
        }
    }
}
