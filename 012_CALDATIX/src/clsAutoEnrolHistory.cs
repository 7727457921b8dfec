using System;
using System.Collections.Generic;
using System.Linq;
using BELNETIX;
using Enums = DraleRix.AutoEnrolment.Enums;

namespace CALDATIX
{
    /// <summary>
    /// Description: Encapsulates methods to operate on Auto Enrol History
    /// :Development issues
    ///     database stored proceours could be used for insert, update and delete instead of
    ///     using mechanism of typed datasets 
    /// </summary>
    public class clsAutoEnrolHistory
    {
        #region "Public methods"
        #region "Custom methods"
        /// <summary>
        /// Description: Bring back the most recent AutoEnrolHistory record as a DataRow
        /// </summary>
        /// <param name="vintFK">Foreign Key for Employee</param>
        /// <param name="rdrAutoEnrolHistory">Returns found row or null</param>
        /// <returns>Boolean indicating if the transaction completed successfully or not</returns>
        public bool GetMostRecentAutoEnrolHistoryRowByFKEmployee(Int32 vintFK, ref dstAutoEnrolHistory.tblAutoEnrolHistoryRow rdrAutoEnrolHistory)
        {
            // Assume successful transaction at start
            bool bTransaction = true;

            // Connect to database via business laywer, table adapter
            BELNETIX.clsDALAutoEnrolHistory d = new BELNETIX.clsDALAutoEnrolHistory();

            // Typed datatable to hold results
            BELNETIX.dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable dtAutoEnrolHistory = new BELNETIX.dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable();

            // Create blank row
            BELNETIX.dstAutoEnrolHistory.tblAutoEnrolHistoryRow drAutoEnrolHistory = (BELNETIX.dstAutoEnrolHistory.tblAutoEnrolHistoryRow)dtAutoEnrolHistory.NewRow();

            // Perform query on database via data acccess
            try
            {
                // Select data from the database
                bTransaction = d.SelectByFKEmployee(vintFK, ref dtAutoEnrolHistory);

                // If found, create and return row
                if (bTransaction == true)
                {
                    // Last() picks the row with the latest dtmTypeDate. It throws
                    // InvalidOperationException on an empty table, so an employee with no history
                    // reaches the catch and is rethrown rather than returning false. If two rows
                    // share the latest date, the one later in table order wins, because OrderBy
                    // keeps input order for ties.
                    drAutoEnrolHistory = dtAutoEnrolHistory.OrderBy(a => a.dtmTypeDate).Last();
                    // The caller's ref row is only assigned here. On any other path it keeps
                    // whatever value the caller passed in.
                    rdrAutoEnrolHistory = (BELNETIX.dstAutoEnrolHistory.tblAutoEnrolHistoryRow)drAutoEnrolHistory;
                }

                // If no rows seleted from database, return falst
                if (dtAutoEnrolHistory.Rows.Count == 0)
                {
                    // An empty result forces false even when SelectByFKEmployee itself reported
                    // success.
                    bTransaction = false;
                }
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                // Setting the flag before rethrowing has no effect on the caller. "throw exc" also
                // restarts the stack trace at this method, unlike a bare throw.
                bTransaction = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                bTransaction = false;
                throw exc;
            }

            // Return transaction indicator
            return bTransaction;
        }


        /// <summary>
        /// Description: Bring back the most recent AutoEnrolHistory record of the given type
        /// </summary>
        /// <param name="vintFK">Foreign Key for Employee</param>
        /// <param name="rdtAutoEnrolHistory">Typed dataset of returned rows</param>
        /// <param name="enmAutoEnrolHistoryType">The activity from the TALMEVIKShared.AutoEnrolment.Enums.Activities enumeration</param>
        /// <returns>Boolean indicating if the transaction completed successfully or not</returns>
        public bool GetMostRecentAutoEnrolHistoryRowByFKEmployeeAndType(Int32 vintFK, 
            ref dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable rdtAutoEnrolHistory, 
            Enums.Activities enmAutoEnrolHistoryType)
        {
            // Assume successful transaction at start
            bool bTransaction = true;

            // Connect to database via business laywer, table adapter
            BELNETIX.clsDALAutoEnrolHistory d = new BELNETIX.clsDALAutoEnrolHistory();

            // Create blank row
            BELNETIX.dstAutoEnrolHistory.tblAutoEnrolHistoryRow drAutoEnrolHistory = (BELNETIX.dstAutoEnrolHistory.tblAutoEnrolHistoryRow)rdtAutoEnrolHistory.NewRow();

            // Perform query on database via data acccess
            try
            {
                // Select data from the database
                bTransaction = d.SelectByFKEmployee(vintFK, ref rdtAutoEnrolHistory);

                // If found, create and return row
                if (bTransaction == true)
                {
                    // Only rows of the requested activity type are kept, and the latest by
                    // dtmTypeDate is chosen. LastOrDefault gives null when no row of that type
                    // exists, so an empty match is not an error here.
                    drAutoEnrolHistory = rdtAutoEnrolHistory
                                            .Where(a => a.lngAutoEnrolType == (int)enmAutoEnrolHistoryType)
                                            .OrderBy(a => a.dtmTypeDate)
                                            .LastOrDefault();

                    // The table is emptied so that, on return, it holds at most the single chosen
                    // row. A caller that wants the full history cannot reuse this table
                    // afterwards.
                    object[] aobjChosen = drAutoEnrolHistory?.ItemArray;
                    rdtAutoEnrolHistory.Rows.Clear();
                    if (drAutoEnrolHistory != null)
                    {
                        // The row was taken from this same table, and Rows.Clear drops the values
                        // of its rows, so the chosen row's values are added back.
                        rdtAutoEnrolHistory.Rows.Add(aobjChosen);
                    }
                }

                // If no rows seleted from database, return falst
                if (rdtAutoEnrolHistory.Rows.Count == 0)
                {
                    // False covers both the case where the employee has no history at all and the
                    // case where none of the rows has the requested type.
                    bTransaction = false;
                }
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                bTransaction = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                bTransaction = false;
                throw exc;
            }

            // Return transaction indicator
            return bTransaction;
        }


        /// <summary>
        /// Description: Returns a boolean indicating whether or not this particular status 
        /// returns an 'Enrolled' auto-enrolment status
        /// </summary>
        /// <param name="vdrAutoEnrolHistory">The record containg the Auto-Enrolment status to 
        /// be evaluated</param>
        /// <returns>A boolean value indicating whether or not this status represents an 'Enrolled' auto-enrolment status</returns>
        /// <remarks>The 'Enrolled' auto-enrolment status means the employee should be included
        /// on the bordereau under garnishment reference 'Qpension'</remarks>
        public bool IsEnrolledInAutoEnrolmentPensionScheme(
            BELNETIX.dstAutoEnrolHistory.tblAutoEnrolHistoryRow vdrAutoEnrolHistory)
        {

            // A status counts as enrolled only for activities NEW, EXISTING,
            // EmployeeElectsToOptIn, AutomaticEnrolmentWhereOptNotRecOrRecNotSent,
            // UPDATED_DUE_TO_TERMINATION_OF_EMPLOYMENT and EnterpriseEnroll. Every other value,
            // including ones the enum does not define, falls to the default and gives false. This
            // table must stay identical to the int overload below. A null row throws
            // NullReferenceException here.
            switch (vdrAutoEnrolHistory.lngAutoEnrolType)
            {
                // The numbers in the trailing comments restate the enum values. Going by the code,
                // the (int) cast is what is actually compared.
                case (int)DraleRix.AutoEnrolment.Enums.Activities.BelowEarningsTresholdWhereOptNotRecSent:  // 4: 
                    return false;
                case (int)DraleRix.AutoEnrolment.Enums.Activities.
                    AutomaticEnrolmentWhereOptNotRecOrRecNotSent:    // 3:
                    return true;
                case (int)DraleRix.AutoEnrolment.Enums.Activities.EmployerStatusCodeField_SetToR:    //  9:
                    return false;
                case (int)DraleRix.AutoEnrolment.Enums.Activities.Transitional:  // 8:
                    return false;
                case (int)DraleRix.AutoEnrolment.Enums.Activities.NEW:   // 0:
                    return true;
                case (int)DraleRix.AutoEnrolment.Enums.Activities.EXISTING:  // 1:
                    return true;
                case (int)DraleRix.AutoEnrolment.Enums.Activities.
                    UPDATED_DUE_TO_TERMINATION_OF_EMPLOYMENT:    // 10:
                    return true;
                case (int)DraleRix.AutoEnrolment.Enums.Activities.
                    EmployerStatusCodeField_SetToO:    // 7:
                    return false;
                case (int)DraleRix.AutoEnrolment.Enums.Activities.EnterpriseEnroll:  // 11:
                    return true;
                case (int)DraleRix.AutoEnrolment.Enums.Activities.EmployeeElectsToOptIn:    // 2:
                    return true;
                case (int)DraleRix.AutoEnrolment.Enums.Activities.EmployeeElectsToOptOut:    // 6:
                    return false;
                case (int)DraleRix.AutoEnrolment.Enums.Activities.EmployeeInetntionalNonContributor: // 5:
                    return false;
                // An unknown type is treated as not enrolled, so a new enrolling activity must be
                // added to this switch explicitly.
                default:
                    return false;
            }

        }


        /// <summary>
        /// Description: Returns a boolean indicating whether or not this particular status 
        /// returns an 'Enrolled' auto-enrolment status
        /// </summary>
        /// <param name="vlngAutoEnrolType">The lngAutoEnrolType for the status being evaluated</param>
        /// <returns>A boolean value indicating whether or not this status represents an 'Enrolled' auto-enrolment status</returns>
        /// <remarks>The 'Enrolled' auto-enrolment status means the employee should be included
        /// on the bordereau under garnishment reference 'Qpension'</remarks>
        public bool IsEnrolledInAutoEnrolmentPensionScheme(
            int vlngAutoEnrolType)
        {

            // This is the same mapping as the row overload. Keep both switches in step when an
            // activity is added or reclassified.
            switch (vlngAutoEnrolType)
            {
                case (int)DraleRix.AutoEnrolment.Enums.Activities.BelowEarningsTresholdWhereOptNotRecSent:  // 4: 
                    return false;
                case (int)DraleRix.AutoEnrolment.Enums.Activities.
                    AutomaticEnrolmentWhereOptNotRecOrRecNotSent:    // 3:
                    return true;
                case (int)DraleRix.AutoEnrolment.Enums.Activities.EmployerStatusCodeField_SetToR:    //  9:
                    return false;
                case (int)DraleRix.AutoEnrolment.Enums.Activities.Transitional:  // 8:
                    return false;
                case (int)DraleRix.AutoEnrolment.Enums.Activities.NEW:   // 0:
                    return true;
                case (int)DraleRix.AutoEnrolment.Enums.Activities.EXISTING:  // 1:
                    return true;
                case (int)DraleRix.AutoEnrolment.Enums.Activities.
                    UPDATED_DUE_TO_TERMINATION_OF_EMPLOYMENT:    // 10:
                    return true;
                case (int)DraleRix.AutoEnrolment.Enums.Activities.
                    EmployerStatusCodeField_SetToO:    // 7:
                    return false;
                case (int)DraleRix.AutoEnrolment.Enums.Activities.EnterpriseEnroll:  // 11:
                    return true;
                case (int)DraleRix.AutoEnrolment.Enums.Activities.EmployeeElectsToOptIn:    // 2:
                    return true;
                case (int)DraleRix.AutoEnrolment.Enums.Activities.EmployeeElectsToOptOut:    // 6:
                    return false;
                case (int)DraleRix.AutoEnrolment.Enums.Activities.EmployeeInetntionalNonContributor: // 5:
                    return false;
                // An unlisted or out-of-range value gives not enrolled.
                default:
                    return false;
            }

        }


        /// <summary>
        /// Description: Returns a boolean indicating whether or not an employee has 
        /// AutoEnrolment pension ceased (type: 6 EmployeeElectsToOptOut)
        /// within the PayReference period
        /// </summary>
        /// <param name="lngPKEmployee">The primary key of the employee</param>
        /// <param name="dtmPayReferencePeriodStart"> the start date for the Pay Reference</param>
        /// <param name="dtmPayReferencePeriodEnd">the end date for the Pay Reference</param>
        /// <returns>A boolean value indicating whether or not the employee opted out within the period</returns>
        public bool IsEmployeePensionCeasedThisPeriod(
            int lngPKEmployee,
            DateTime dtmPayReferencePeriodStart,
            DateTime dtmPayReferencePeriodEnd)
        {
            // The result starts as false and only becomes true when an opt-out row falls within
            // the period.
            bool blnReturn = false;
            // This starts as false, unlike the other methods. A failed select therefore leaves
            // blnReturn false without looking at any rows.
            bool blnTransaction = false;

            // Connect to database via business laywer, table adapter
            BELNETIX.clsDALAutoEnrolHistory d = new BELNETIX.clsDALAutoEnrolHistory();

            // Typed datatable to hold results
            BELNETIX.dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable dtAutoEnrolHistory = new BELNETIX.dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable();

            // Perform query on database via data acccess
            try
            {
                // Select data from the database
                blnTransaction = d.SelectByFKEmployee(lngPKEmployee, ref dtAutoEnrolHistory);


                // When the select reports failure, the rows are never inspected and the result
                // stays false.
                if (blnTransaction == true)
                {
                    // All rows are scanned with no early exit. Any single EmployeeElectsToOptOut
                    // row inside the period is enough, and more than one changes nothing.
                    foreach (BELNETIX.dstAutoEnrolHistory.tblAutoEnrolHistoryRow drAutoEnrolHistory in dtAutoEnrolHistory.Rows)
                    {
                        // Pension Ceased type
                        if (drAutoEnrolHistory.lngAutoEnrolType == (int)DraleRix.AutoEnrolment.Enums.Activities.EmployeeElectsToOptOut)
                        {
                            // Check Date
                            if (drAutoEnrolHistory.dtmTypeDate >= dtmPayReferencePeriodStart &&
                                drAutoEnrolHistory.dtmTypeDate <= dtmPayReferencePeriodEnd)
                            {
                                // Both period bounds are inclusive and compare the full DateTime.
                                // An opt-out with a time part later on the end date falls outside,
                                // if the end date has no time part. For example, start 06/04 00:00
                                // and end 05/05 00:00 excludes a row at 05/05 09:00.
                                blnReturn = true;
                            }
                        }
                    }
                }

                // If no rows seleted from database, return falst
                if (dtAutoEnrolHistory.Rows.Count == 0)
                {
                    // This is redundant with the initial false, because an empty table cannot have
                    // set blnReturn to true.
                    blnReturn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            // False means either that no opt-out fell in the period or that the select failed. The
            // two cases are not told apart.
            return blnReturn;

        }
        #endregion


        /// <summary>
        /// Retreives one table record for a give pk values
        /// </summary>
        /// <param name="vintPK">supplies the record pk value</param>
        /// <param name="rdtAutoEnrolHistory">returns table with the specified record</param>
        /// <returns>True on success and false otherwise</returns>
        public bool GetAutoEnrolHistoryRow(Int32 vintPK, ref BELNETIX.dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable rdtAutoEnrolHistory)
        {
            bool bTransaction = true;

            BELNETIX.clsDALAutoEnrolHistory d = new BELNETIX.clsDALAutoEnrolHistory();

            try
            {
                // The result table is filled by the data layer through the ref parameter. The
                // outcome flag is passed through unchanged.
                bTransaction = d.SelectRow(vintPK, ref rdtAutoEnrolHistory);
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                bTransaction = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                bTransaction = false;
                throw exc;
            }

            return bTransaction;
        }

        /// <summary>
        /// Retrieves all records from the table
        /// </summary>
        /// <param name="rdtAutoEnrolHistory">returns full dataset of table.</param>
        /// <returns>True on success and false otherwise</returns>
        public bool GetAutoEnrolHistoryRows(
            ref BELNETIX.dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable rdtAutoEnrolHistory)
        {

            bool bTransaction = true;

            BELNETIX.clsDALAutoEnrolHistory d = new BELNETIX.clsDALAutoEnrolHistory();

            try
            {
                bTransaction = d.SelectRows(ref rdtAutoEnrolHistory);
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                bTransaction = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                bTransaction = false;
                throw exc;
            }

            return bTransaction;

        }



        /// <summary>
        /// Deletes one record for the given pk
        /// </summary>
        /// <param name="vintPK">primary key value for the record that is to be deleted</param>
        /// <returns>True on success and false otherwise</returns>
        public bool DeleteAutoEnrolHistoryRow(Int32 vintPK)
        {

            bool bTransaction = true;

            BELNETIX.clsDALAutoEnrolHistory d = new BELNETIX.clsDALAutoEnrolHistory();

            try
            {
                // No validation or existence check is made before deleting. Whether a missing key
                // returns false is decided by the data layer.
                bTransaction = d.DeleteRow(vintPK);
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                bTransaction = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                bTransaction = false;
                throw exc;
            }

            return bTransaction;
        }

        /// <summary>
        /// Deletes all records from the table
        /// </summary>
        /// <returns>True on success and false otherwise</returns>
        public bool DeleteAutoEnrolHistoryRows()
        {

            bool bTransaction = true;

            BELNETIX.clsDALAutoEnrolHistory d = new BELNETIX.clsDALAutoEnrolHistory();

            try
            {
                // This removes every history row for all employees.
                bTransaction = d.DeleteRows();
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                bTransaction = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                bTransaction = false;
                throw exc;
            }

            return bTransaction;
        }


        /// <summary>
        /// Public method to call the typed dataset with a new row to add
        /// </summary>
        /// <param name="vdrAutoEnrolHistory">supplies the new row data</param>
        /// <param name="rintPKRowJustInserted">returns the primary key value for the inserted row</param>
        /// <returns>booleen indicating success or failure of method</returns>
        public bool InsertRow(
            BELNETIX.dstAutoEnrolHistory.tblAutoEnrolHistoryRow vdrAutoEnrolHistory,
            ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;

            // Connect to database via business laywer, table adapter
            BELNETIX.clsDALAutoEnrolHistory d = new BELNETIX.clsDALAutoEnrolHistory();

            clsAutoEnrolHistoryValidate v = new clsAutoEnrolHistoryValidate();

            try
            {
                // Validation runs before any database call. On failure its messages are left in
                // rlsBLLMessage and nothing is inserted. The caller must supply a non-null list.
                if (v.ValidateAutoEnrolHistory(vdrAutoEnrolHistory, ref rlsBLLMessage))
                {
                    blnReturn = d.InsertRow(vdrAutoEnrolHistory, ref rintPKRowJustInserted);
                }
                else
                {
                    // A validation failure returns false without an exception, so the caller must
                    // read rlsBLLMessage to tell it apart from a data-layer failure.
                    blnReturn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// Public method to call the typed dataset with a new row to add
        /// </summary>
        /// <param name="vdrAutoEnrolHistory">supplies the new row data</param>
        /// <param name="rintPKRowJustInserted">returns the primary key value for the inserted row</param>
        /// <returns>booleen indicating success or failure of method</returns>
        public bool InsertRow(
            BELNETIX.dstAutoEnrolHistory.tblAutoEnrolHistoryRow vdrAutoEnrolHistory,
            ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage,
            ref System.Data.SqlClient.SqlConnection rcnn, 
            ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnReturn = true;

            // Connect to database via business laywer, table adapter
            BELNETIX.clsDALAutoEnrolHistory d = new BELNETIX.clsDALAutoEnrolHistory();

            clsAutoEnrolHistoryValidate v = new clsAutoEnrolHistoryValidate();

            try
            {
                if (v.ValidateAutoEnrolHistory(vdrAutoEnrolHistory, ref rlsBLLMessage))
                {
                    // The insert runs on the caller's connection and transaction. Commit and
                    // rollback stay with the caller.
                    blnReturn = d.InsertRow(vdrAutoEnrolHistory, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }


        /// <summary>
        /// Public method to call the typed dataset with updated rows to update
        /// </summary>
        /// <param name="vdrAutoEnrolHistory">the typed dataset containing updated data</param>
        /// <returns>boolean indicating the success or failure of the method</returns>
        public bool UpdateRow(BELNETIX.dstAutoEnrolHistory.tblAutoEnrolHistoryRow vdrAutoEnrolHistory, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;

            // Connect to database via business laywer, table adapter
            BELNETIX.clsDALAutoEnrolHistory d = new BELNETIX.clsDALAutoEnrolHistory();

            clsAutoEnrolHistoryValidate v = new clsAutoEnrolHistoryValidate();

            try
            {
                // This follows the same rule as InsertRow: nothing reaches the database unless
                // validation passes.
                if (v.ValidateAutoEnrolHistory(vdrAutoEnrolHistory, ref rlsBLLMessage))
                {
                    blnReturn = d.UpdateRow(vdrAutoEnrolHistory);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;

        }

        /// <summary>
        /// Public method to call the typed dataset with updated rows to update
        /// </summary>
        /// <param name="vdrAutoEnrolHistory">the typed dataset containing updated data</param>
        /// <returns>boolean indicating the success or failure of the method</returns>
        public bool UpdateRow(BELNETIX.dstAutoEnrolHistory.tblAutoEnrolHistoryRow vdrAutoEnrolHistory,
            ref List<clsBLLMessage> rlsBLLMessage, 
            ref System.Data.SqlClient.SqlConnection rcnn,
            ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnReturn = true;

            // Connect to database via business laywer, table adapter
            BELNETIX.clsDALAutoEnrolHistory d = new BELNETIX.clsDALAutoEnrolHistory();

            clsAutoEnrolHistoryValidate v = new clsAutoEnrolHistoryValidate();

            try
            {
                if (v.ValidateAutoEnrolHistory(vdrAutoEnrolHistory, ref rlsBLLMessage))
                {
                    // The update runs inside the caller's transaction and is not committed here.
                    blnReturn = d.UpdateRow(vdrAutoEnrolHistory,ref rcnn,ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }



        /// <summary>
        /// Public mehod to either insert or update data in the typed dataset
        /// </summary>
        /// <param name="vdrAutoEnrolHistory">the row to be updated</param>
        /// <param name="rintPKRowJustInserted">returns the primary key for the altered row</param>
        /// <returns>a boolean indicating success or failure of the method</returns>
        public bool SaveRow(BELNETIX.dstAutoEnrolHistory.tblAutoEnrolHistoryRow vdrAutoEnrolHistory,
                            ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;

            try
            {
                // A positive key means the row already exists and is updated. A key of zero or
                // below means a new row is inserted. Both go through UpdateRow and InsertRow, so
                // the row is validated first and rlsBLLMessage gets the reasons for a refusal.
                if (vdrAutoEnrolHistory.lngPKAutoEnrolHistory > 0)
                {
                    blnReturn = UpdateRow(vdrAutoEnrolHistory, ref rlsBLLMessage);
                }
                else
                {
                    // rintPKRowJustInserted is only set on the insert path. After an update it
                    // keeps the caller's value.
                    blnReturn = InsertRow(vdrAutoEnrolHistory, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// Public mehod to either insert or update data in the typed dataset
        /// </summary>
        /// <param name="vdrAutoEnrolHistory">the row to be updated</param>
        /// <param name="rintPKRowJustInserted">returns the primary key for the altered row</param>
        /// <returns>a boolean indicating success or failure of the method</returns>
        public bool SaveRow(BELNETIX.dstAutoEnrolHistory.tblAutoEnrolHistoryRow vdrAutoEnrolHistory,
                            ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage,
                            ref System.Data.SqlClient.SqlConnection rcnn,
                            ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnReturn = true;

            try
            {
                // This uses the same update-or-insert rule on the key as the overload above, but
                // on the caller's connection and transaction, again with validation first.
                if (vdrAutoEnrolHistory.lngPKAutoEnrolHistory > 0)
                {
                    blnReturn = UpdateRow(vdrAutoEnrolHistory, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = InsertRow(vdrAutoEnrolHistory, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// Get rows for a given fk
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtAutoEnrolHistory"></param>
        /// <returns>booleen to indicate success</returns>
        public bool GetRowsByFKEmployee(
            Int32 vintFK,
            ref BELNETIX.dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable rdtAutoEnrolHistory)
        {
            bool bTransaction = true;

            BELNETIX.clsDALAutoEnrolHistory d = new BELNETIX.clsDALAutoEnrolHistory();

            try
            {
                // Unlike GetMostRecentAutoEnrolHistoryRowByFKEmployee, an empty result is not
                // turned into false here. The data layer's flag is returned as it is.
                bTransaction = d.SelectByFKEmployee(vintFK, ref rdtAutoEnrolHistory);
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                bTransaction = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                bTransaction = false;
                throw exc;
            }

            return bTransaction;
        }

        /// <summary>
        /// Get rows for a given fk
        /// </summary>
        /// <param name="vintFK"></param>
        /// <param name="rdtAutoEnrolHistory"></param>
        /// <returns>booleen to indicate success</returns>
        public bool GetRowsByFKpay(
            Int32 vintFK,
            ref BELNETIX.dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable rdtAutoEnrolHistory)
        {
            bool bTransaction = true;

            BELNETIX.clsDALAutoEnrolHistory d = new BELNETIX.clsDALAutoEnrolHistory();

            try
            {
                bTransaction = d.SelectByFKpay(vintFK, ref rdtAutoEnrolHistory);
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                bTransaction = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                bTransaction = false;
                throw exc;
            }

            return bTransaction;
        }

        /// <summary>
        /// Deletes records for a give fk
        /// </summary>
        /// <param name="vintFK"></param>
        /// <returns>booleen to indicate success</returns>
        public bool DeleteRowsByFKEmployee(Int32 vintFK)
        {

            bool bTransaction = true;

            BELNETIX.clsDALAutoEnrolHistory d = new BELNETIX.clsDALAutoEnrolHistory();

            try
            {
                // This deletes the employee's whole history, with no check that rows exist.
                bTransaction = d.DeleteByFKEmployee(vintFK);
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                bTransaction = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                bTransaction = false;
                throw exc;
            }

            return bTransaction;
        }

        /// <summary>
        /// Deletes records for a give fk
        /// </summary>
        /// <param name="vintFK"></param>
        /// <returns>booleen to indicate success</returns>
        public bool DeleteRowsByFKpay(Int32 vintFK)
        {

            bool bTransaction = true;

            BELNETIX.clsDALAutoEnrolHistory d = new BELNETIX.clsDALAutoEnrolHistory();

            try
            {
                // This removes all history rows linked to the given pay key.
                bTransaction = d.DeleteByFKpay(vintFK);
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                bTransaction = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                bTransaction = false;
                throw exc;
            }

            return bTransaction;
        }


        #endregion

        /// <summary>
        /// Retrieves the history rows of one type for the employees of a company
        /// </summary>
        /// <param name="vintPKCompany">the company</param>
        /// <param name="vintAutoEnrolType">the lngAutoEnrolType of the rows</param>
        /// <param name="rdtAutoEnrolHistory">returns the rows found</param>
        /// <returns>True when rows were found and false otherwise</returns>
        public bool GetAutoEnrolHistoryByFKCompanyAndType(Int32 vintPKCompany, Int32 vintAutoEnrolType,
            ref BELNETIX.dstAutoEnrolHistory.tblAutoEnrolHistoryDataTable rdtAutoEnrolHistory)
        {
            bool bTransaction = true;

            BELNETIX.clsDALAutoEnrolHistory d = new BELNETIX.clsDALAutoEnrolHistory();

            try
            {
                bTransaction = d.SelectByFKCompanyAndType(vintPKCompany, vintAutoEnrolType, ref rdtAutoEnrolHistory);
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                bTransaction = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                bTransaction = false;
                throw exc;
            }

            return bTransaction;
        }
    }
}
