using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using BELNETIX;
using System.Linq;
using DraleRix;


namespace CALDATIX
{
    public class clsActivity
    {
        /// <summary>
        /// This function accepts a by ref empty datatable. 
        /// It returns the datatable populated with rows
        /// built from an enclosed call to a DAL class that gets the rows etc.
        /// 
        /// 
        /// </summary>
        /// <param name="rdtActivity"></param>
        /// <param name="vobjDALActivityFilters"></param>
        /// <returns></returns>
        public Boolean GetActivityCompanyLinkRows(ref dstxActivityCompanyLink.vwActivityWithCompanyNameDataTable rdtActivity, clsDALActivityFilters vobjDALActivityFilters)
        {
            Boolean blnRetVal = true;
            clsDALActivity objDALActivity = new clsDALActivity();

            try
            {
                blnRetVal = objDALActivity.SelectRows(ref rdtActivity, 
                                                     vobjDALActivityFilters);
            }
            catch (SqlException)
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
        /// This function accepts a by ref empty datatable. 
        /// It returns the datatable populated with rows
        /// built from an enclosed call to a DAL class that gets the rows etc.
        /// 
        /// 
        /// </summary>
        /// <param name="rdtActivity"></param>
        /// <param name="vobjDALActivityFilters"></param>
        /// <returns></returns>
        public Boolean GetUserActivityCompanyLinkRows(ref dstxActivityCompanyLink.vwActivityWithCompanyNameDataTable rdtActivity, clsDALActivityFilters vobjDALActivityFilters)
        {
            Boolean blnRetVal = true;
            clsDALActivity objDALActivity = new clsDALActivity();

            try
            {
                blnRetVal = objDALActivity.SelectUserActivityRows(ref rdtActivity,
                                                                 vobjDALActivityFilters);
            }
            catch (SqlException)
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
        /// This function accepts a by ref empty datatable. 
        /// It returns the datatable populated with rows
        /// built from an enclosed call to a DAL class that gets the rows etc.
        /// 
        /// 
        /// </summary>
        /// <param name="rdtActivity"></param>
        /// <param name="vobjDALActivityFilters"></param>
        /// <returns></returns>
        public Boolean GetLastActivityCompanyLinkRow(ref dstxActivityCompanyLink.vwActivityWithCompanyNameDataTable rdtActivity, clsDALActivityFilters vobjDALActivityFilters)
        {
            Boolean blnRetVal = true;
            clsDALActivity objDALActivity = new clsDALActivity();

            try
            {
                blnRetVal = objDALActivity.SelectLastRow(ref rdtActivity,
                                                        vobjDALActivityFilters);
            }
            catch (SqlException)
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
        /// Gets the latest activity row from the database based on activity type and Company.
        /// </summary>
        /// <param name="rdtActivity"></param>
        /// <param name="vintPKCompany">PK to identify the handling Company in the database.</param>
        /// <param name="vintPKLUActivityType">PK to identify the Activity Type in the database.</param>
        /// <returns></returns>
        public Boolean GetLatestActivityByCompanyAndActivityType(ref dstActivity.tblActivityDataTable rdtActivity,
                                                                 Int32 vintPKCompany,
                                                                 Int32 vintPKLUActivityType)
        {
            Boolean blnRetVal = true;
            clsDALActivity objDALActivity = new clsDALActivity();

            try
            {
                blnRetVal = objDALActivity.SelectLatestActivityByCompanyAndActivityType(ref rdtActivity,
                                                                                      vintPKCompany,
                                                                                      vintPKLUActivityType);
            }
            catch (SqlException)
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
        /// Returns a datatable of activity rows only containing the sum and group by sum of activity status
        /// </summary>
        /// <param name="rdtActivity"></param>
        /// <returns></returns>
        public Boolean GetActivityRowsForKPIs(ref dstxActivityRowsForFilterAndCount.spxSelectActivitiesForKPIsDataTable rdtActivity)
        {
            Boolean blnRetVal = true;
            clsDALActivity objDALActivity = new clsDALActivity();

            try
            {
                blnRetVal = objDALActivity.SelectRowsForFilterAndCount(ref rdtActivity);
            }
            catch (SqlException)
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
        /// Returns a datatable of activity rows only containing the sum and group by sum of activity status
        /// </summary>
        /// <param name="rdtActivity"></param>
        /// <returns></returns>
        public Boolean GetUserActivityRowsForKPIs(ref dstxUserActivityRowsForFilterAndCount.spxSelectUserActivitiesForKPIsDataTable rdtActivity, clsDALActivityFilters vobjDALActivityFilters)
        {
            Boolean blnRetVal = true;
            clsDALActivity objDALActivity = new clsDALActivity();

            try
            {
                blnRetVal = objDALActivity.SelectUserActivityRowsForFilterAndCount(ref rdtActivity, vobjDALActivityFilters);
            }
            catch (SqlException)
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
        /// Holds no logic: it returns true and writes nothing.
        /// </summary>
        public Boolean InsertActivityRecordAtEndOfSequence()
        {
            Boolean blnRetVal = true;

            return blnRetVal;
        }

        /// <summary>
        /// Inserts or updates an activity inside one local transaction. A new activity also gets
        /// its company link row in the same transaction, so either both rows commit or neither
        /// does. A positive lngPKActivity means an update: the stored row is fetched and
        /// overwritten with the incoming values, with nulls replaced by defaults.
        /// </summary>
        public Boolean SaveActivity(dstActivity.tblActivityRow vdrActivity, dstCompanyActivity.tblCompanyActivityRow vdrCompanyActivity, ref List<clsBLLMessage> rlsBLLError)
        {
            bool blnRetVal = true;

            clsActivity objActivity = new clsActivity();
            clsCompanyActivity objCompanyActivity = new clsCompanyActivity();
            clsConnection objConnection = new clsConnection();
                    
            //Hold returned values from call to the GetRow functions
            //dst created to allow update of existing rows in the event that input is an existing PK
            dstActivity.tblActivityDataTable dtActivity = new dstActivity.tblActivityDataTable();
            dstActivity.tblActivityRow drActivity;

            dstCompanyActivity.tblCompanyActivityDataTable dtCompanyActivity = new dstCompanyActivity.tblCompanyActivityDataTable();
            dstCompanyActivity.tblCompanyActivityRow drCompanyActivity;

            string strConnection = "";
            SqlTransaction sqlTransaction = null;

            Int32 intLastInsertedPK = 0;
            Int32 intPKActivity = 0;
            Boolean blnIsCreation = false;

            
            
            try
            {
                objConnection.GetConnectionString(ref strConnection);
                
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = cnn.CreateCommand();
                cnn.Open();
                
                // Start a local transaction
                sqlTransaction = cnn.BeginTransaction();

                // Must assign both transaction object and connection
                // to Command object for a pending local transaction
                cmd.Transaction = sqlTransaction;
                        
                
                //if we have a PK the save becomes an update so get existing row and reassign the values
                if (vdrActivity.lngPKActivity > 0)
                {
                    intPKActivity = vdrActivity.lngPKActivity;
                    objActivity.GetActivityRow(intPKActivity, ref dtActivity);
                    // The row for the PK must exist; if the fetch returns no rows, Rows[0] throws
                    // and the catch rolls back.
                    drActivity = (dstActivity.tblActivityRow)dtActivity.Rows[0];
                    blnRetVal = TransferActivityValuesToActivity(ref vdrActivity, ref drActivity);
                }
                else
                {
                    //assume the next action is a creation of a new row
                    blnIsCreation = true;

                    //create presumed new row via the datatable
                    //no update here because we do not want the original row to have new data inserted
                    //instead we will add it in at the end once validated, then commit
                    drActivity = (dstActivity.tblActivityRow)dtActivity.NewRow();
                    // For a new row every column is copied straight across with no null defaults.
                    // Reading a null column through these typed properties throws
                    // StrongTypingException, so every column of vdrActivity must be set.
                    drActivity.blnRecurringActivity = vdrActivity.blnRecurringActivity;
                    drActivity.dblActualDuration = vdrActivity.dblActualDuration;
                    drActivity.dblEstimatedDuration = vdrActivity.dblEstimatedDuration;
                    drActivity.dtmActualEnd = vdrActivity.dtmActualEnd;
                    drActivity.dtmActualStart = vdrActivity.dtmActualStart;
                    drActivity.dtmCreatedOn = vdrActivity.dtmCreatedOn;
                    drActivity.dtmDueDate = vdrActivity.dtmDueDate;
                    drActivity.dtmModifiedOn = vdrActivity.dtmModifiedOn;
                    drActivity.lngenmAction = vdrActivity.lngenmAction;
                    drActivity.lngenmProgress = vdrActivity.lngenmProgress;
                    drActivity.lngenmState = vdrActivity.lngenmState;
                    drActivity.lngFKAssignedTo = vdrActivity.lngFKAssignedTo;
                    drActivity.lngFKCreatedBy = vdrActivity.lngFKCreatedBy;
                    drActivity.lngFKLUActivityGroup = vdrActivity.lngFKLUActivityGroup;
                    drActivity.lngFKLUActivityType = vdrActivity.lngFKLUActivityType;
                    drActivity.lngFKLUPayFrequency = vdrActivity.lngFKLUPayFrequency;
                    drActivity.lngFKOwner = vdrActivity.lngFKOwner;
                    drActivity.strDescription = vdrActivity.strDescription;
                    drActivity.strSubject = vdrActivity.strSubject;
                    drActivity.lngenmRecurringType = vdrActivity.lngenmRecurringType;
                    drActivity.lngenmDayOfWeek = vdrActivity.lngenmDayOfWeek;
                    drActivity.lngenmWeekInMonth = vdrActivity.lngenmWeekInMonth;
                    drActivity.lngDayInMonth = vdrActivity.lngDayInMonth;
                    drActivity.lngPayWM = vdrActivity.lngPayWM;
                    drActivity.dtmPayslipDate = vdrActivity.dtmPayslipDate;
                    drActivity.strTaxYear = vdrActivity.strTaxYear;
                }

                //by this point the activity have been transferred to the datatable new or updated
                if (blnRetVal)
                {
                    //save the whole row (insert or save depending on hidden PK column)
                    if (objActivity.SaveRow(drActivity, ref intLastInsertedPK, ref rlsBLLError, ref cnn, ref sqlTransaction))
                    {
                        //only want to do this in the event that a new activity was successfully created
                        if(blnIsCreation)
                        {
                            //create a new CompanyActivity linking record using the newly inserted activity PK value
                            drCompanyActivity = (dstCompanyActivity.tblCompanyActivityRow)dtCompanyActivity.NewRow();
                            // intLastInsertedPK holds the new activity PK at this point. It is
                            // used here before the link insert overwrites it with the link row's
                            // PK.
                            drCompanyActivity.lngFKActivity = intLastInsertedPK;
                            drCompanyActivity.lngFKCompany = vdrCompanyActivity.lngFKCompany;
                            
                            // The link save takes the same connection and transaction, which is
                            // what makes the two inserts atomic.
                            if (objCompanyActivity.SaveRow(drCompanyActivity, ref intLastInsertedPK, ref rlsBLLError, ref cnn, ref sqlTransaction))
                            {

                                sqlTransaction.Commit();
                                blnRetVal = true;
                            }
                            else
                            {
                                sqlTransaction.Rollback();
                                blnRetVal = false;
                            }
                            
                        }
                        else
                        {
                            sqlTransaction.Commit();
                        }
                    }
                    else
                    {
                        sqlTransaction.Rollback();
                        blnRetVal = false;
                    }

                }
                
                cnn.Close();
            }
            catch (SqlException)
            {
                // sqlTransaction is still null if the failure happened while getting the
                // connection string or opening the connection, so a rollback is attempted only
                // once a transaction exists.
                if (sqlTransaction != null) sqlTransaction.Rollback();
                blnRetVal = false;
                throw;
            }
            catch (Exception)
            {
                if (sqlTransaction != null) sqlTransaction.Rollback();
                blnRetVal = false;
                throw;
            }
            finally
            {
                
            }

            return blnRetVal;

        }
        
        /// <summary>
        /// Copies every column from source to target. Each DBNull becomes a default (false, 0, an
        /// empty string or clsDefaultColumnValues.dtm_DEFAULT_VALUE), because the typed row getters
        /// throw on DBNull. The target never receives a null from here.
        /// </summary>
        private bool TransferActivityValuesToActivity(ref dstActivity.tblActivityRow rdrActivitySource, ref dstActivity.tblActivityRow rdrActivityTarget)
        {
            Boolean blnRetVal = true;

            try
            {
                if (rdrActivitySource.IsNull("blnRecurringActivity") == true)
                {
                    rdrActivityTarget.blnRecurringActivity = false;
                }
                else
                {
                    rdrActivityTarget.blnRecurringActivity = rdrActivitySource.blnRecurringActivity;
                }

                if (rdrActivitySource.IsNull("dblActualDuration") == true)
                {
                    rdrActivityTarget.dblActualDuration = 0;
                }
                else
                {
                    rdrActivityTarget.dblActualDuration = rdrActivitySource.dblActualDuration;
                }

                if (rdrActivitySource.IsNull("dblEstimatedDuration") == true)
                {
                    rdrActivityTarget.dblEstimatedDuration = 0;
                }
                else
                {
                    rdrActivityTarget.dblEstimatedDuration = rdrActivitySource.dblEstimatedDuration;
                }

                if (rdrActivitySource.IsNull("dtmActualEnd") == true)
                {
                    rdrActivityTarget.dtmActualEnd = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rdrActivityTarget.dtmActualEnd = rdrActivitySource.dtmActualEnd;
                }

                if (rdrActivitySource.IsNull("dtmActualStart") == true)
                {
                    rdrActivityTarget.dtmActualStart = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rdrActivityTarget.dtmActualStart = rdrActivitySource.dtmActualStart;
                }

                if (rdrActivitySource.IsNull("dtmCreatedOn") == true)
                {
                    rdrActivityTarget.dtmCreatedOn = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rdrActivityTarget.dtmCreatedOn = rdrActivitySource.dtmCreatedOn;
                }

                if (rdrActivitySource.IsNull("dtmDueDate") == true)
                {
                    rdrActivityTarget.dtmDueDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rdrActivityTarget.dtmDueDate = rdrActivitySource.dtmDueDate;
                }

                if (rdrActivitySource.IsNull("dtmModifiedOn") == true)
                {
                    rdrActivityTarget.dtmModifiedOn = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rdrActivityTarget.dtmModifiedOn = rdrActivitySource.dtmModifiedOn;
                }

                if (rdrActivitySource.IsNull("lngenmAction") == true)
                {
                    rdrActivityTarget.lngenmAction = 0;
                }
                else
                {
                    rdrActivityTarget.lngenmAction = rdrActivitySource.lngenmAction;
                }

                if (rdrActivitySource.IsNull("lngenmProgress") == true)
                {
                    rdrActivityTarget.lngenmProgress = 0;
                }
                else
                {
                    rdrActivityTarget.lngenmProgress = rdrActivitySource.lngenmProgress;
                }

                if (rdrActivitySource.IsNull("lngenmState") == true)
                {
                    rdrActivityTarget.lngenmState = 0;
                }
                else
                {
                    rdrActivityTarget.lngenmState = rdrActivitySource.lngenmState;
                }

                if (rdrActivitySource.IsNull("lngFKAssignedTo") == true)
                {
                    rdrActivityTarget.lngFKAssignedTo = 0;
                }
                else
                {
                    rdrActivityTarget.lngFKAssignedTo = rdrActivitySource.lngFKAssignedTo;
                }

                if (rdrActivitySource.IsNull("lngFKCreatedBy") == true)
                {
                    rdrActivityTarget.lngFKCreatedBy = 0;
                }
                else
                {
                    rdrActivityTarget.lngFKCreatedBy = rdrActivitySource.lngFKCreatedBy;
                }

                if (rdrActivitySource.IsNull("lngFKLUActivityGroup") == true)
                {
                    rdrActivityTarget.lngFKLUActivityGroup = 0;
                }
                else
                {
                    rdrActivityTarget.lngFKLUActivityGroup = rdrActivitySource.lngFKLUActivityGroup;
                }

                if (rdrActivitySource.IsNull("lngFKLUActivityType") == true)
                {
                    rdrActivityTarget.lngFKLUActivityType = 0;
                }
                else
                {
                    rdrActivityTarget.lngFKLUActivityType = rdrActivitySource.lngFKLUActivityType;
                }

                if (rdrActivitySource.IsNull("lngFKLUPayFrequency") == true)
                {
                    rdrActivityTarget.lngFKLUPayFrequency = 0;
                }
                else
                {
                    rdrActivityTarget.lngFKLUPayFrequency = rdrActivitySource.lngFKLUPayFrequency;
                }

                if (rdrActivitySource.IsNull("lngFKOwner") == true)
                {
                    rdrActivityTarget.lngFKOwner = 0;
                }
                else
                {
                    rdrActivityTarget.lngFKOwner = rdrActivitySource.lngFKOwner;
                }

                if (rdrActivitySource.IsNull("strDescription") == true)
                {
                    rdrActivityTarget.strDescription = "";
                }
                else
                {
                    rdrActivityTarget.strDescription = rdrActivitySource.strDescription;
                }

                if (rdrActivitySource.IsNull("strSubject") == true)
                {
                    rdrActivityTarget.strSubject = "";
                }
                else
                {
                    rdrActivityTarget.strSubject = rdrActivitySource.strSubject;
                }

                if (rdrActivitySource.IsNull("lngenmRecurringType") == true)
                {
                    rdrActivityTarget.lngenmRecurringType = 0;
                }
                else
                {
                    rdrActivityTarget.lngenmRecurringType = rdrActivitySource.lngenmRecurringType;
                }

                if (rdrActivitySource.IsNull("lngenmDayOfWeek") == true)
                {
                    rdrActivityTarget.lngenmDayOfWeek = 0;
                }
                else
                {
                    rdrActivityTarget.lngenmDayOfWeek = rdrActivitySource.lngenmDayOfWeek;
                }

                if (rdrActivitySource.IsNull("lngenmWeekInMonth") == true)
                {
                    rdrActivityTarget.lngenmWeekInMonth = 0;
                }
                else
                {
                    rdrActivityTarget.lngenmWeekInMonth = rdrActivitySource.lngenmWeekInMonth;
                }

                if (rdrActivitySource.IsNull("lngDayInMonth") == true)
                {
                    rdrActivityTarget.lngDayInMonth = 0;
                }
                else
                {
                    rdrActivityTarget.lngDayInMonth = rdrActivitySource.lngDayInMonth;
                }

                if (rdrActivitySource.IsNull("lngPayWM") == true)
                {
                    rdrActivityTarget.lngPayWM = 0;
                }
                else
                {
                    rdrActivityTarget.lngPayWM = rdrActivitySource.lngPayWM;
                }

                if (rdrActivitySource.IsNull("dtmPayslipDate") == true)
                {
                    rdrActivityTarget.dtmPayslipDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rdrActivityTarget.dtmPayslipDate = rdrActivitySource.dtmPayslipDate;
                }

                if (rdrActivitySource.IsNull("strTaxYear") == true)
                {
                    rdrActivityTarget.strTaxYear = "";
                }
                else
                {
                    rdrActivityTarget.strTaxYear = rdrActivitySource.strTaxYear;
                }
            }
            catch (SqlException)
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
        /// Deletes the company link row and then the activity. The link row refers to the activity
        /// through lngFKActivity, so it goes first. The commit happens only when both deletes
        /// report success, and either false result rolls back.
        /// </summary>
        public Boolean DeleteActivity(Int32 intPKActivity, Int32 intPKCompanyActivity, ref List<clsBLLMessage> rlsBLLError)
        {
            bool blnRetVal = true;

            clsConnection objConnection = new clsConnection();

              
            string strConnection = "";
            SqlTransaction sqlTransaction = null;
                                   
            try
            {
                objConnection.GetConnectionString(ref strConnection);

                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = cnn.CreateCommand();
                cnn.Open();

                // Start a local transaction
                sqlTransaction = cnn.BeginTransaction();

                // Must assign both transaction object and connection
                // to Command object for a pending local transaction
                cmd.Transaction = sqlTransaction;


                // Both deletes run through cmd, on this connection and transaction, so the
                // rollback below also undoes the link delete when the activity delete fails.
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                cmd.CommandText = "spDelete1CompanyActivity";
                cmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = intPKCompanyActivity;
                if (cmd.ExecuteNonQuery() != 0)
                {
                    cmd.CommandText = "spDelete1Activity";
                    cmd.Parameters["@lngPK"].Value = intPKActivity;
                    if (cmd.ExecuteNonQuery() != 0)
                    {
                        sqlTransaction.Commit();
                        blnRetVal = true;
                    }
                    else
                    {
                        sqlTransaction.Rollback();
                        blnRetVal = false;
                    }
                }
                else
                {
                    sqlTransaction.Rollback();
                    blnRetVal = false;
                }
                cnn.Close();
            }
            catch (SqlException sqlexc)
            {
                blnRetVal = false;
                // Rethrowing with throw sqlexc starts the stack trace again at this method. The
                // bare throw used in the methods above keeps the original trace.
                throw sqlexc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Moves rdtmDueDate in place according to the activity type's lngenmRescheduleAction. 1
        /// moves a non-working date back to the previous working day, and 2 moves it forward to the
        /// next one. 3 rebuilds the due date relative to a payslip date. Any other value leaves the
        /// date untouched. vdrLUActivityType must not be null: it is dereferenced at once, so an
        /// activity type with no lookup row throws NullReferenceException. vdrActivity and
        /// intPKCompany are not read.
        /// </summary>
        public Boolean MoveDueDateIfFallsOnNonWorkingDay(ref DateTime rdtmDueDate, dstLUActivityType.tblLUActivityTypeRow vdrLUActivityType, dstActivity.tblActivityRow vdrActivity, Int32 intPKCompany)
        {
            Boolean blnRetVal = true;
            
            //instantiate objects
            DraleRix.Generic.clsDate objDate = new DraleRix.Generic.clsDate();
            clsCompanyMonth objCompMonth = new clsCompanyMonth();
            clsCompanyWeek objCompWeek = new clsCompanyWeek();
            clsCompanyTwoWeek objCompTwoWeek = new clsCompanyTwoWeek();
            clsCompanyFourWeek objCompFourWeek = new clsCompanyFourWeek();
            
            //variables
            DateTime dtmPayslipDateForThisActivity;
            dtmPayslipDateForThisActivity = new DateTime();

            
                        
            try
            {
                //*************************************************************************************
                //### For scenario where due date relative to payslip date and correct month is sought
                if(vdrLUActivityType.lngenmRescheduleAction == (int)DraleRix.WorkManagement.Enums.ActivityRescheduleAction.Move_Relative_To_Payslip_Date)
                {                    
                    //set what the payslip date should be for the activity
                    dtmPayslipDateForThisActivity = rdtmDueDate;
            
                    //if the dtmPayslipDateForThisActivity is on a working day then we are fine, if not then we have to shift it back
                    //to the first working day before the date
                    if(objDate.DateFallsOnWorkingDay(dtmPayslipDateForThisActivity) == false)
                    {   
                        //shift the date back to the day before the date selected 
                        dtmPayslipDateForThisActivity = objDate.GetFirstWorkingDayBeforeDate(dtmPayslipDateForThisActivity);

                        //add or subtract as required the number of days to/from the paydate minus the number discounted or added for being on a weekend
                        rdtmDueDate = dtmPayslipDateForThisActivity.AddDays(vdrLUActivityType.lngPositionRelativeToPayslipDate);
                    }
                    else //if the date is already on the the payslip date we just need to move to the due date which will be on the day before
                    {
                        //add or subtract as required the number of days to/from the paydate minus the number discounted or added for being on a weekend
                        rdtmDueDate = dtmPayslipDateForThisActivity.AddDays(vdrLUActivityType.lngPositionRelativeToPayslipDate);
                    }

                    //add or subtract as required to recapture the number of days excluded when finding the previous working day
                    if (vdrLUActivityType.lngPositionRelativeToPayslipDate > 0)
                    {
                        //add to recapture
                        rdtmDueDate = rdtmDueDate.AddDays(objDate.GetNumberOfNonWorkingDaysBetweenDates(dtmPayslipDateForThisActivity, rdtmDueDate));
                    }
                    else if (vdrLUActivityType.lngPositionRelativeToPayslipDate < 0)
                    {
                        //subtract to recapture
                        rdtmDueDate = rdtmDueDate.AddDays((objDate.GetNumberOfNonWorkingDaysBetweenDates(rdtmDueDate, dtmPayslipDateForThisActivity) * -1));
                    }


                    //finally, there is the chance that the above move will land the date on a non working day (highly likely at weekends) so go through manually adjusting till the day falls on a working day
                    //this is done according to the business rule settings with respect to whether activities that fall on a non working day are moved foward or back for completion
                    if (objDate.DateFallsOnWorkingDay(rdtmDueDate) == false)
                    {
                        // Action 3 always settles on the working day before, whatever the
                        // direction of the offset, so a due date is never pushed past its computed
                        // day.
                        rdtmDueDate = objDate.GetFirstWorkingDayBeforeDate(rdtmDueDate); 
                    }
                }
                //### For scenario where date falls on weekend we move activity to Friday
                else if (vdrLUActivityType.lngenmRescheduleAction == (int)DraleRix.WorkManagement.Enums.ActivityRescheduleAction.Bring_Forward)
                {
                    //if falls on a working day we do nothing as it is not on a weekend, if it is
                    if (objDate.DateFallsOnWorkingDay(rdtmDueDate) == false)
                    {
                        rdtmDueDate = objDate.GetFirstWorkingDayBeforeDate(rdtmDueDate); 
                    }
                }
                //### For scenario where date falls on weekend we move activity to Monday 
                else if (vdrLUActivityType.lngenmRescheduleAction == (int)DraleRix.WorkManagement.Enums.ActivityRescheduleAction.Move_Back)
                {
                    //if falls on a working day we do nothing as it is not on a weekend, if it is
                    if (objDate.DateFallsOnWorkingDay(rdtmDueDate) == false)
                    {
                        rdtmDueDate = objDate.GetFirstWorkingDayAfterDate(rdtmDueDate); 
                    }
                }                
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Saves one activity with the given due date after it has been moved off a non-working
        /// day. The payslip date and the tax year taken from that payslip date are written onto
        /// vdrActivity, so the caller's row is changed. Any messages from the save go to a local
        /// list and are not returned.
        /// </summary>
        public Boolean SaveOneOffActivity(DateTime vdtmDueDate, DateTime vdtmPayslipDate, dstActivity.tblActivityRow vdrActivity, dstCompanyActivity.tblCompanyActivityRow vdrCompanyActivity)
        {
            Boolean blnRetVal = true;

            DraleRix.Generic.clsDate objDate = new DraleRix.Generic.clsDate();

            try
            {
                var objActivity = new clsActivity();
                var dtLUActivityType = new dstLUActivityType.tblLUActivityTypeDataTable();
                dstLUActivityType.tblLUActivityTypeRow drLUActivityType = null;
                var lstBLLMessages = new List<clsBLLMessage>();

                blnRetVal = GetLUActivityTypeDataTable(ref dtLUActivityType);

                // FirstOrDefault returns null when no lookup row matches lngFKLUActivityType, and
                // MoveDueDateIfFallsOnNonWorkingDay then throws.
                drLUActivityType = dtLUActivityType.AsEnumerable().FirstOrDefault(a => a.lngPKLUActivityType == vdrActivity.lngFKLUActivityType);

                if (blnRetVal == true)
                {
                    objActivity.MoveDueDateIfFallsOnNonWorkingDay(ref vdtmDueDate, drLUActivityType, vdrActivity, vdrCompanyActivity.lngFKCompany);
                    // The moved date must be written back after the move, because the move works
                    // on the local copy passed by ref.
                    vdrActivity.dtmDueDate = vdtmDueDate;
                    vdrActivity.dtmPayslipDate = vdtmPayslipDate;
                    // The tax year comes from the payslip date, not the due date, so an activity
                    // due in early April but paid in March stays in the earlier year.
                    vdrActivity.strTaxYear = objDate.GetTaxYearFromDate(vdtmPayslipDate);

                    blnRetVal = objActivity.SaveActivity(vdrActivity, vdrCompanyActivity, ref lstBLLMessages);
                    
                }
                        
                

            }
            catch (SqlException sqlexc)
            {
                blnRetVal = false;
                throw sqlexc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }
            return blnRetVal;
        }

        private bool GetLUActivityTypeDataTable(ref dstLUActivityType.tblLUActivityTypeDataTable rdtLUActivityType)
        {
            bool procOK = true;

            var objLUActivityType = new clsLUActivityType();

            try
            {
                procOK = objLUActivityType.GetLUActivityTypeRows(ref rdtLUActivityType);
            }
            catch (SqlException sqlExc)
            {
                procOK = false;
                throw sqlExc;
            }
            catch (Exception exc)
            {
                procOK = false;
                throw exc;
            }

            return procOK;
        }


        /// <summary>
        /// intPayFrequency picks the schedule: 1 is monthly, 2 weekly, 3 2-weekly, 4 4-weekly, 5
        /// quarterly, 6 six-monthly and 7 yearly. The month-based ones pass the month step 1, 3, 6
        /// or 12. Any other value saves nothing and still returns true.
        /// </summary>
        public Boolean SaveActivityAndSubsequentActivities(DateTime dtmSeedDate, Int32 intPayFrequency, clsActivityRecurringPeriodSelection vobjRecurringPeriodSelection, dstActivity.tblActivityRow vdrActivity, dstCompanyActivity.tblCompanyActivityRow vdrCompanyActivity, ref List<clsBLLMessage> lsBLLMessages)
        {
            Boolean blnRetVal = true;
            
            switch (intPayFrequency)
            {
                //Monthly
                case (int)DraleRix.Payroll.Enums.PayFrequency.Monthly:
                    blnRetVal = createMonthlyActivities(dtmSeedDate, 1, vobjRecurringPeriodSelection, vdrActivity, vdrCompanyActivity, ref lsBLLMessages);
                    break;
                //Weekly
                case (int)DraleRix.Payroll.Enums.PayFrequency.Weekly:
                    blnRetVal = createWeeklyActivities(dtmSeedDate, DraleRix.Payroll.Enums.PayFrequency.Weekly, 7, vdrActivity, vdrCompanyActivity, ref lsBLLMessages);
                    break;
                //2-Weekly
                case (int)DraleRix.Payroll.Enums.PayFrequency.TwoWeekly:
                    blnRetVal = createWeeklyActivities(dtmSeedDate, DraleRix.Payroll.Enums.PayFrequency.TwoWeekly, 14, vdrActivity, vdrCompanyActivity, ref lsBLLMessages);
                    break;
                //4-Weekly
                case (int)DraleRix.Payroll.Enums.PayFrequency.FourWeekly:
                    blnRetVal = createWeeklyActivities(dtmSeedDate, DraleRix.Payroll.Enums.PayFrequency.FourWeekly, 28, vdrActivity, vdrCompanyActivity, ref lsBLLMessages);
                    break;
                //Quarterly
                case (int)DraleRix.Payroll.Enums.PayFrequency.Quarterly:
                    blnRetVal = createMonthlyActivities(dtmSeedDate, 3, vobjRecurringPeriodSelection, vdrActivity, vdrCompanyActivity, ref lsBLLMessages);
                    break;
                //6-Monthly
                case (int)DraleRix.Payroll.Enums.PayFrequency.HalfYearly:
                    blnRetVal = createMonthlyActivities(dtmSeedDate, 6, vobjRecurringPeriodSelection, vdrActivity, vdrCompanyActivity, ref lsBLLMessages);
                    break;
                //Yearly
                case (int)DraleRix.Payroll.Enums.PayFrequency.Yearly:
                    blnRetVal = createMonthlyActivities(dtmSeedDate, 12, vobjRecurringPeriodSelection, vdrActivity, vdrCompanyActivity, ref lsBLLMessages);
                    break;
            }
            
            
            return blnRetVal;
        }

        /// <summary>
        /// Saves an activity from its period selection: a recurring one with the activities that
        /// follow it through the year (SaveActivityAndSubsequentActivities, at the enum of the
        /// selection's pay frequency), any other one once, due on vdtmSeedDate. The activity is
        /// linked to vdrCompanyActivity's company; vdrSectionActivity is not written here.
        /// </summary>
        public Boolean SaveActivityRecord(clsActivityRecurringPeriodSelection vobjRecurringPeriodSelection, DateTime vdtmSeedDate, dstActivity.tblActivityRow vdrActivity, Boolean vblnRecurring, dstCompanyActivity.tblCompanyActivityRow vdrCompanyActivity, dstSectionActivity.tblSectionActivityRow vdrSectionActivity)
        {
            Boolean blnRetVal = true;
            List<clsBLLMessage> lsBLLMessages = new List<clsBLLMessage>();
            DraleRix.Payroll.Enums.PayFrequency enmPayFrequency = DraleRix.Payroll.Enums.PayFrequency.None;

            try
            {
                if (vblnRecurring)
                {
                    blnRetVal = new clsLUPayFrequency().GetEnumFromPK(ref enmPayFrequency, vobjRecurringPeriodSelection.lngFKLUPayFrequency)
                        && SaveActivityAndSubsequentActivities(vdtmSeedDate, (Int32)enmPayFrequency, vobjRecurringPeriodSelection, vdrActivity, vdrCompanyActivity, ref lsBLLMessages);
                }
                else
                {
                    blnRetVal = SaveOneOffActivity(vdtmSeedDate, vdtmSeedDate, vdrActivity, vdrCompanyActivity);
                }
            }
            catch (SqlException sqlexc)
            {
                blnRetVal = false;
                throw sqlexc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }
            return blnRetVal;
        }

        /// <summary>
        /// This does not follow the business logic layer standard of returning a boolean, but rather an exception
        /// </summary>
        /// <param name="dtmSeedDate"></param>
        /// <param name="venmPayFrequency"></param>
        /// <param name="intDays"></param>
        /// <param name="vdrActivity"></param>
        /// <param name="vdrCompanyActivity"></param>
        /// <param name="lsBLLMessages"></param>
        /// <returns></returns>
        private bool createWeeklyActivities(DateTime dtmSeedDate, DraleRix.Payroll.Enums.PayFrequency venmPayFrequency, Int32 intDays, dstActivity.tblActivityRow vdrActivity, dstCompanyActivity.tblCompanyActivityRow vdrCompanyActivity, ref List<clsBLLMessage> lsBLLMessages)
        {
            bool blnRetVal = true;
            
            //For iterating through the weeks of the tax year
            Int32 intIteration = intDays;
            //For holding the pay week or month number in the loop
            Int32 intPayWM = vdrActivity.lngPayWM;
            //For saving the current date in the loop
            DateTime dtmRecursiveDate = dtmSeedDate;
            //For holding the text representation of the pay frequency
            string strPayFrequency = "";
            //For saving the date when each recurring line is being saved. Set to the dtmseed date at first
            DateTime dtmActivitySavingDate = dtmSeedDate;
           
            //Instantiate objects            
            clsPay objPay = new clsPay();
            DraleRix.Payroll.clsPayFrequency objPayFrequency = new DraleRix.Payroll.clsPayFrequency();

            DateTime dtmPayslipDate;

            try
            {           

                //First get the pay frequency text using the value passed in 
                blnRetVal = objPayFrequency.GetPayFrequencyDescriptionFromEnum(venmPayFrequency, ref strPayFrequency);
                
                if (blnRetVal)
                {
                    //Get the payslip date via the seed date
                    blnRetVal = objPay.GetPayslipDateFromPayPeriod(strPayFrequency, intPayWM, vdrCompanyActivity.lngFKCompany, ref dtmActivitySavingDate);

                    while (intIteration < 365)
                    {
                        vdrActivity.dtmPayslipDate = dtmActivitySavingDate;
                        
                        //save the payslip date's activity with the payslip date and the due date
                        SaveOneOffActivity(dtmRecursiveDate, dtmActivitySavingDate, vdrActivity, vdrCompanyActivity);
                        
                        //Increment days by one week so next save will fall one week in advance of last
                        intIteration = intIteration + intDays;

                        //move the saving date as well as the recursive date by the intIteration that was passed in
                        dtmRecursiveDate = dtmRecursiveDate.AddDays(intDays);

                        //recurse so as to get the next iteration's seed date
                        dtmActivitySavingDate = dtmActivitySavingDate.AddDays(intDays);

                        //Update the WM value by incrementing the previous
                        intPayWM = IncrementPayWM(intPayWM, dtmActivitySavingDate, venmPayFrequency, (intDays / 7));

                        //update the activity row
                        vdrActivity.lngPayWM = intPayWM;
                    }
                }

            }
            catch (SqlException sqlexc)
            {
                blnRetVal = false;
                throw sqlexc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }
            return blnRetVal;
        }





        /// <summary>
        /// Pass in a number indicating the monthly interval and the function will save the corresponding activities for a whole year. 
        /// </summary>
        /// <param name="dtmSeedDate"></param>
        /// <param name="intMonthlyIncrement"></param>
        /// <param name="vobjRecurringPeriodSelection"></param>
        /// <param name="vdrActivity"></param>
        /// <param name="vdrCompanyActivity"></param>
        /// <param name="lsBLLMessages"></param>
        /// <returns></returns>
        private bool createMonthlyActivities(DateTime dtmSeedDate, Int32 intMonthlyIncrement, clsActivityRecurringPeriodSelection vobjRecurringPeriodSelection, dstActivity.tblActivityRow vdrActivity, dstCompanyActivity.tblCompanyActivityRow vdrCompanyActivity, ref List<clsBLLMessage> lsBLLMessages)
        {
            bool blnRetVal = true;
            DateTime dtmt = dtmSeedDate;


            try
            {
                if (vobjRecurringPeriodSelection.blnAlignedWithPayslipDate)
                {
                    blnRetVal = createActivitiesLinkedToMonthlyPayslipDate(dtmSeedDate, intMonthlyIncrement, vdrActivity, vdrCompanyActivity, ref lsBLLMessages);
                }
                else if (vobjRecurringPeriodSelection.blnLastDayOfMonth)
                {
                    blnRetVal = createActivitiesOnLastDayOfMonth(dtmSeedDate, intMonthlyIncrement, vdrActivity, vdrCompanyActivity, ref lsBLLMessages);
                }
                else if (vobjRecurringPeriodSelection.blnSpecificDayOfMonth)
                {
                    blnRetVal = createActivitiesOnSpecifiedDayOfMonth(dtmSeedDate, vobjRecurringPeriodSelection.intDayNumberOfMonth, intMonthlyIncrement, vdrActivity, vdrCompanyActivity, ref lsBLLMessages);
                }
                else if (vobjRecurringPeriodSelection.blnSpecificDayOfWeekInMonth)
                {
                    blnRetVal = createActivitiesOnSpecifiedWeekAndDayInMonth(dtmSeedDate, vobjRecurringPeriodSelection.enmWeekOfMonth, vobjRecurringPeriodSelection.enmDayOfWeekInMonth, intMonthlyIncrement, vdrActivity, vdrCompanyActivity, ref lsBLLMessages);
                }
                else
                {
                    blnRetVal = false;
                }
            }
            catch (SqlException sqlexc)
            {
                blnRetVal = false;
                throw sqlexc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }
            return blnRetVal;
        }



        /// <summary>
        /// Save monthly activities using the date that was passed in as a seed date for the undertaking of monthly
        /// activities such as payment of CIS (postmark 18th, but account for BACS issues).
        /// 
        /// </summary>
        /// <param name="vdtmSeedDate"></param>
        /// <param name="vintMonthlyIncrement"></param>
        /// <param name="vdrActivity"></param>
        /// <param name="vdrCompanyActivity"></param>
        /// <param name="lsBLLMessages"></param>
        /// <returns></returns>
        private bool createActivitiesLinkedToMonthlyPayslipDate(DateTime vdtmSeedDate, Int32 vintMonthlyIncrement, dstActivity.tblActivityRow vdrActivity, dstCompanyActivity.tblCompanyActivityRow vdrCompanyActivity, ref List<clsBLLMessage> lsBLLMessages)
        {

            bool blnRetVal = true;

            Int32 intSeedDateMonth = vdtmSeedDate.Month;
            DateTime dtmRecurringActivityDate = vdtmSeedDate;
            Int32 intPeriod = 0;
            Int32 intPayWM = vdrActivity.lngPayWM;
            

            DraleRix.Generic.clsDate objDate = new DraleRix.Generic.clsDate();
            
            clsActivity objActivity = new clsActivity();
            DateTime dtmSaveDate = vdtmSeedDate;
            

            clsPay objPay = new clsPay();
            DraleRix.Payroll.clsPayFrequency objPayFrequency = new DraleRix.Payroll.clsPayFrequency();

            try
            {
                //set up a loop runs over the number of tax months in the year
                while (intPeriod < 12)
                {

                    // The payslip date for this period is looked up from the current date and pay
                    // month number, and is then also used as the due date.
                    blnRetVal = objPay.GetPayslipDateFromPayPeriodMultiTaxYear(dtmRecurringActivityDate, "Monthly", intPayWM, vdrCompanyActivity.lngFKCompany, ref dtmSaveDate, ref lsBLLMessages);

                    

                    //first save the activity on this iteration with the payslip date
                    vdrActivity.dtmPayslipDate = dtmSaveDate;
                    dtmRecurringActivityDate = dtmSaveDate;
                    SaveOneOffActivity(dtmRecurringActivityDate, dtmSaveDate, vdrActivity, vdrCompanyActivity);

                    //incrementing for next iteration
                    dtmRecurringActivityDate = dtmRecurringActivityDate.AddMonths(vintMonthlyIncrement);
                    dtmSaveDate = dtmSaveDate.AddMonths(vintMonthlyIncrement);
                    intPeriod = intPeriod + vintMonthlyIncrement;
                    // The advanced save date is passed so the month number moves in step with the
                    // period being numbered next; month 12 wraps to the step size.
                    intPayWM = IncrementPayWM(intPayWM, dtmSaveDate, DraleRix.Payroll.Enums.PayFrequency.Monthly, vintMonthlyIncrement);
                    
                    //update the activity row
                    vdrActivity.lngPayWM = intPayWM;

                }

            }
            catch (SqlException sqlexc)
            {
                blnRetVal = false;
                throw sqlexc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }
            return blnRetVal;

        }

        /// <summary>
        /// Save monthly activities against the last day of the month that falls 
        /// </summary>
        /// <param name="vdtmSeedDate"></param>
        /// <param name="vintMonthlyIncrement"></param>
        /// <param name="vdrActivity"></param>
        /// <param name="vdrCompanyActivity"></param>
        /// <param name="lsBLLMessages"></param>
        /// <returns></returns>
        private bool createActivitiesOnLastDayOfMonth(DateTime vdtmSeedDate, Int32 vintMonthlyIncrement, dstActivity.tblActivityRow vdrActivity, dstCompanyActivity.tblCompanyActivityRow vdrCompanyActivity, ref List<clsBLLMessage> lsBLLMessages)
        {

            bool blnRetVal = true;

            Int32 intSeedDateMonth = vdtmSeedDate.Month;
            Int32 intPayWM = vdrActivity.lngPayWM;

            DateTime dtmRecurringActivityDate = vdtmSeedDate;
            Int32 intPeriod = 0;

            DraleRix.Generic.clsDate objDate = new DraleRix.Generic.clsDate();

            DateTime dtmPayslipDateReportingVariable = vdtmSeedDate;

            clsPay objPay = new clsPay();
            DraleRix.Payroll.clsPayFrequency objPayFrequency = new DraleRix.Payroll.clsPayFrequency();


            try
            {
                //get first payslip date
                blnRetVal = objPay.GetPayslipDateFromPayPeriodMultiTaxYear(dtmRecurringActivityDate, "Monthly", intPayWM, vdrCompanyActivity.lngFKCompany, ref dtmPayslipDateReportingVariable, ref lsBLLMessages);
                
                while (intPeriod < 12)
                {
                    // The month end is recomputed every loop. AddMonths from 31 January gives 28
                    // or 29 February, and from there the next AddMonths would give 28 March, so
                    // snapping again restores 31 March.
                    dtmRecurringActivityDate = objDate.GetDateOfLastDayOfTheMonth(dtmRecurringActivityDate);

                    // The payslip date is looked up again from the previous payslip date and the
                    // current pay month number. The lookup before the loop only primes the
                    // starting value.
                    blnRetVal = objPay.GetPayslipDateFromPayPeriodMultiTaxYear(dtmPayslipDateReportingVariable, "Monthly", intPayWM, vdrCompanyActivity.lngFKCompany, ref dtmPayslipDateReportingVariable, ref lsBLLMessages);

                    //first save the activity on this iteration with the seed date
                    vdrActivity.dtmPayslipDate = dtmPayslipDateReportingVariable;
                    SaveOneOffActivity(dtmRecurringActivityDate, dtmPayslipDateReportingVariable, vdrActivity, vdrCompanyActivity);

                    //incrementing the increment value allows it to cater for quarterly and 6-monthly period activities
                    dtmRecurringActivityDate = dtmRecurringActivityDate.AddMonths(vintMonthlyIncrement);
                    dtmPayslipDateReportingVariable = dtmPayslipDateReportingVariable.AddMonths(vintMonthlyIncrement);
                    intPeriod = intPeriod + vintMonthlyIncrement;
                    intPayWM = IncrementPayWM(intPayWM, dtmPayslipDateReportingVariable, DraleRix.Payroll.Enums.PayFrequency.Monthly, vintMonthlyIncrement);

                    //update the activity row
                    vdrActivity.lngPayWM = intPayWM;
                }

            }
            catch (SqlException sqlexc)
            {
                blnRetVal = false;
                throw sqlexc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }
            return blnRetVal;
        }




        /// <summary>
        /// Save monthly activities against a specified day of the month
        /// </summary>
        /// <param name="vdtmSeedDate"></param>
        /// <param name="vintDayOfMonth"></param>
        /// <param name="vintMonthlyIncrement"></param>
        /// <param name="vdrActivity"></param>
        /// <param name="vdrCompanyActivity"></param>
        /// <param name="lsBLLMessages"></param>
        /// <returns></returns>
        private bool createActivitiesOnSpecifiedDayOfMonth(DateTime vdtmSeedDate, Int32 vintDayOfMonth, Int32 vintMonthlyIncrement, dstActivity.tblActivityRow vdrActivity, dstCompanyActivity.tblCompanyActivityRow vdrCompanyActivity, ref List<clsBLLMessage> lsBLLMessages)
        {

            bool blnRetVal = true;

            Int32 intSeedDateMonth = vdtmSeedDate.Month;
            DateTime dtmRecurringActivityDate = vdtmSeedDate;
            Int32 intPeriod = 0;
            Int32 intPayWM = vdrActivity.lngPayWM;

            DraleRix.Generic.clsDate objDate = new DraleRix.Generic.clsDate();

            DateTime dtmPayslipDate = vdtmSeedDate;

            clsPay objPay = new clsPay();
            DraleRix.Payroll.clsPayFrequency objPayFrequency = new DraleRix.Payroll.clsPayFrequency();


            try
            {
                blnRetVal = objPay.GetPayslipDateFromPayPeriodMultiTaxYear(dtmRecurringActivityDate, "Monthly", intPayWM, vdrCompanyActivity.lngFKCompany, ref dtmPayslipDate, ref lsBLLMessages);
                
                while (intPeriod < 12)
                {
                    // The day is re-applied each time so that a day 31 cut short by AddMonths in a
                    // shorter month can return to 31 in the months that have one.
                    dtmRecurringActivityDate = objDate.GetDateOfSpecifiedDayInMonth(dtmRecurringActivityDate, vintDayOfMonth);
                    blnRetVal = objPay.GetPayslipDateFromPayPeriodMultiTaxYear(dtmPayslipDate, "Monthly", intPayWM, vdrCompanyActivity.lngFKCompany, ref dtmPayslipDate, ref lsBLLMessages);

                    //first save the activity on this iteration with the seed date and payslip dates
                    vdrActivity.dtmPayslipDate = dtmPayslipDate;
                    SaveOneOffActivity(dtmRecurringActivityDate, dtmPayslipDate, vdrActivity, vdrCompanyActivity);

                    dtmRecurringActivityDate = dtmRecurringActivityDate.AddMonths(vintMonthlyIncrement);
                    dtmPayslipDate = dtmPayslipDate.AddMonths(vintMonthlyIncrement);
                    intPeriod = intPeriod + vintMonthlyIncrement;
                    intPayWM = IncrementPayWM(intPayWM, dtmPayslipDate, DraleRix.Payroll.Enums.PayFrequency.Monthly, vintMonthlyIncrement);

                    //update the activity row
                    vdrActivity.lngPayWM = intPayWM;
                }
            }
            catch (SqlException sqlexc)
            {
                blnRetVal = false;
                throw sqlexc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }
            return blnRetVal;
        }


        /// <summary>
        /// Save monthly activities against a specified week and day of the month
        /// </summary>
        /// <param name="vdtmSeedDate"></param>
        /// <param name="venmWeekInMonth"></param>
        /// <param name="venmDayOfTheWeek"></param>
        /// <param name="vintMonthlyIncrement"></param>
        /// <param name="vdrActivity"></param>
        /// <param name="vdrCompanyActivity"></param>
        /// <param name="lsBLLMessages"></param>
        /// <returns></returns>
        private Boolean createActivitiesOnSpecifiedWeekAndDayInMonth(DateTime vdtmSeedDate, DraleRix.Payroll.Calendar.Enums.WeekInMonth venmWeekInMonth, DraleRix.Payroll.Calendar.Enums.DayOfWeek venmDayOfTheWeek, Int32 vintMonthlyIncrement, dstActivity.tblActivityRow vdrActivity, dstCompanyActivity.tblCompanyActivityRow vdrCompanyActivity, ref List<clsBLLMessage> lsBLLMessages)
        {

            bool blnRetVal = true;

            Int32 intSeedDateMonth = vdtmSeedDate.Month;
            DateTime dtmRecurringActivityDate = vdtmSeedDate;
            Int32 intPeriod = 0;
            Int32 intPayWM = vdrActivity.lngPayWM;

            DraleRix.Generic.clsDate objDate = new DraleRix.Generic.clsDate();

            DateTime dtmPayslipDate = vdtmSeedDate;

            clsPay objPay = new clsPay();
            DraleRix.Payroll.clsPayFrequency objPayFrequency = new DraleRix.Payroll.clsPayFrequency();


            try
            {                
                blnRetVal = objPay.GetPayslipDateFromPayPeriodMultiTaxYear(dtmRecurringActivityDate, "Monthly", intPayWM, vdrCompanyActivity.lngFKCompany, ref dtmPayslipDate, ref lsBLLMessages);
                
                while (intPeriod < 12)
                {
                    // Only the month of dtmRecurringActivityDate matters here, because the week
                    // and day rule picks the actual day inside it.
                    dtmRecurringActivityDate = objDate.GetDateOfSpecifiedWeekAndDayInTheWeekOfThatMonth(venmWeekInMonth, venmDayOfTheWeek, dtmRecurringActivityDate);
                    blnRetVal = objPay.GetPayslipDateFromPayPeriodMultiTaxYear(dtmPayslipDate, "Monthly", intPayWM, vdrCompanyActivity.lngFKCompany, ref dtmPayslipDate, ref lsBLLMessages);

                    vdrActivity.dtmPayslipDate = dtmPayslipDate;
                    SaveOneOffActivity(dtmRecurringActivityDate, dtmPayslipDate, vdrActivity, vdrCompanyActivity);

                    // The payslip date is not moved forward here. The next lookup starts from the
                    // previous payslip date and uses the incremented pay month number.
                    dtmRecurringActivityDate = dtmRecurringActivityDate.AddMonths(vintMonthlyIncrement);
                    intPeriod = intPeriod + vintMonthlyIncrement;
                    intPayWM = IncrementPayWM(intPayWM, dtmPayslipDate, DraleRix.Payroll.Enums.PayFrequency.Monthly, vintMonthlyIncrement);

                    //update the activity row
                    vdrActivity.lngPayWM = intPayWM;
                }
            }
            catch (SqlException sqlexc)
            {
                blnRetVal = false;
                throw sqlexc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }
            return blnRetVal;
        }

        /// <summary>
        /// Advances a pay week or month number by vintIncrement and wraps it at the end of the tax
        /// year. For weekly-based frequencies, a week number of 52 or more wraps only when vdtmDate
        /// is on or after the start of the next tax year. Otherwise it keeps counting, to 53 for
        /// example, so a year with an extra pay week keeps its last period. For weekly pay with
        /// increment 1, week 52 dated before the next tax year start becomes 53, and week 52 dated
        /// on or after it becomes 1.
        /// </summary>
        private Int32 IncrementPayWM(Int32 vintPayWM, DateTime vdtmDate, DraleRix.Payroll.Enums.PayFrequency venmPayFrequency, Int32 vintIncrement)
        {
            Int32 intPayWM = vintPayWM;

            switch (venmPayFrequency)
            {
                //2-Weekly
                case DraleRix.Payroll.Enums.PayFrequency.TwoWeekly:
                    if (intPayWM < 52)
                    {
                        intPayWM = intPayWM + vintIncrement;
                    }
                    else
                    {
                        //means there has been an overflow into the tax year. Reset
                        if (vdtmDate >= DraleRix.Payroll.clsConstTaxYear.dtmTaxYearStart.AddYears(1))
                        {
                            intPayWM = vintIncrement;
                        }
                        else
                        {
                            intPayWM = intPayWM + vintIncrement;
                        }

                    }
                    break;
                case DraleRix.Payroll.Enums.PayFrequency.FourWeekly:
                    //4-Weekly
                    if (intPayWM < 52)
                    {
                        intPayWM = intPayWM + vintIncrement;
                    }
                    else
                    {
                        //means there has been an overflow into the tax year. Reset
                        if (vdtmDate >= DraleRix.Payroll.clsConstTaxYear.dtmTaxYearStart.AddYears(1))
                        {
                            intPayWM = vintIncrement;
                        }
                        else
                        {
                            intPayWM = intPayWM + vintIncrement;
                        }

                    }
                    break;
                //monthly
                case DraleRix.Payroll.Enums.PayFrequency.Monthly:
                    //means there has been an overflow into the tax year. Reset
                    if (intPayWM < 12)
                    {
                        intPayWM = intPayWM + vintIncrement;
                    }
                    else
                    {
                        intPayWM = vintIncrement;
                    }
                    break;
                case DraleRix.Payroll.Enums.PayFrequency.Quarterly:
                    //Quarterly
                    //Intentionally does nothing becauise 12 iterations all use the same PayWM as they are different tax months and the PayWM must align with the tax month.
                    break;
                case DraleRix.Payroll.Enums.PayFrequency.Weekly:
                    //weekly
                    if (intPayWM < 52)
                    {
                        intPayWM = intPayWM + vintIncrement;
                    }
                    else
                    {
                        //means there has been an overflow into the tax year. Reset
                        if (vdtmDate >= DraleRix.Payroll.clsConstTaxYear.dtmTaxYearStart.AddYears(1))
                        {
                            intPayWM = vintIncrement;
                        }
                        else
                        {
                            intPayWM = intPayWM + vintIncrement;
                        }

                    }
                    break;
            }

            return intPayWM;
        }

        /// <summary>
        /// Works out the next pay week or month number from the first row of vdtActivity. The
        /// caller must already have moved that row's payslip date forward, because the 6 April
        /// cutoff is taken from the new payslip date's year. The table must hold at least one row,
        /// otherwise indexing row 0 throws.
        /// </summary>
        private Int32 IncrementPayWM(dstActivity.tblActivityDataTable vdtActivity, string vstrPayFrequency, Int32 vintIncrement)
        {
            Int32 intRetVal = 1;

            try
            {
                // The cutoff is 6 April of the payslip year. A weekly payslip on 8 April at week
                // 52 + 1 wraps to 1, while one on 30 March at week 52 + 1 becomes 53.
                DateTime dtCutoff = new DateTime(vdtActivity[0].dtmPayslipDate.Year, 4, 6);

                intRetVal = vdtActivity[0].lngPayWM;

                // These literals must match the pay frequency descriptions exactly, including case
                // and hyphen. Any other text, such as "Monthly", falls through to the
                // twelve-period rule below.
                if (vstrPayFrequency == "Weekly" || vstrPayFrequency == "2-weekly" || vstrPayFrequency == "4-weekly")
                {
                    if (vdtActivity[0].lngPayWM + vintIncrement > 52 && vdtActivity[0].dtmPayslipDate >= dtCutoff)
                    {
                        intRetVal = vintIncrement;
                    }
                    else
                    {
                        intRetVal = intRetVal + vintIncrement;
                    }
                }
                else
                {
                    // Monthly-based numbers wrap at 12 with no date check. Month 11 + 1 gives 12,
                    // and month 12 + 1 gives 1. Quarterly month 10 + 3 gives 3.
                    if (vdtActivity[0].lngPayWM + vintIncrement > 12)
                    {
                        intRetVal = vintIncrement;
                    }
                    else
                    {
                        intRetVal = intRetVal + vintIncrement;
                    }
                }
                
            }
            catch (Exception exc)
            {
                throw exc;
            }

            return intRetVal;
        }


        /// <summary>
        /// Builds, without saving, the next activity after the latest stored one for this company
        /// and activity type. At least one such activity must already exist, because every later
        /// step reads row 0.
        /// </summary>
        public dstActivity.tblActivityDataTable GetNextActivity(Int32 vintLUActivityType, Int32 vintPKCompany)
        {
            var objActivity = new clsActivity();
            var dtActivity = new dstActivity.tblActivityDataTable();
            var objDate = new DraleRix.Generic.clsDate();
            var dtNewData = new dstActivity.tblActivityDataTable();

            try
            {
                //First get the latest activity row for the company this activity will apply to
                objActivity.GetLatestActivityByCompanyAndActivityType(ref dtActivity, vintPKCompany, vintLUActivityType);
                
                //Second set the period values.
                SetPeriodValuesForNextActivity(ref dtActivity, vintPKCompany);

                //Third transfer the values from the populated datatable to a new datatable that will be returned to the calling module
                TransferValuesToNewDataTable(dtActivity, ref dtNewData);
                
            }
            catch (SqlException sqlExc)
            {
                throw sqlExc;
            }
            catch (Exception exc)
            {
                throw exc;
            }
            return dtNewData;
        }


        private bool SetPeriodValuesForNextActivity(ref dstActivity.tblActivityDataTable vdtActivity, Int32 vintPKCompany)
        {
            bool blnRetVal = true;
            Int32 intPeriod = 1;
            string strPayFrequency = "";
            clsLUPayFrequency objLUPayFrequency = new clsLUPayFrequency();
            DraleRix.Generic.clsDate objDate = new DraleRix.Generic.clsDate();

            try
            {     
                // For weekly-based frequencies this is a count of weeks (1, 2 or 4) and is used
                // only to advance lngPayWM; the day shift is written out separately as 7, 14 or
                // 28. For month-based frequencies it is the number of months to move the due and
                // payslip dates.
                intPeriod = GetPayFrequencyIncrement(vdtActivity);
                // The description text decides the weekly branches below, so it has to agree with
                // the literals used there and in IncrementPayWM.
                blnRetVal = objLUPayFrequency.GetDescriptionFromPK(ref strPayFrequency, vdtActivity[0].lngFKLUPayFrequency);

                //Set height in months up to a year for recurring activities. 
                if (vdtActivity[0].lngenmRecurringType == (int)DraleRix.WorkManagement.Enums.ActivityRecurringType.Weekly_Standard)
                {
                    //pay frequency text matters here
                    if (strPayFrequency == "Weekly")
                    {
                        vdtActivity[0].dtmDueDate = vdtActivity[0].dtmDueDate.AddDays(7);
                        vdtActivity[0].dtmPayslipDate = vdtActivity[0].dtmPayslipDate.AddDays(7);
                        // The dates are moved before the increment call on purpose, because
                        // IncrementPayWM reads the new payslip date to decide whether the week
                        // number wraps.
                        vdtActivity[0].lngPayWM = IncrementPayWM(vdtActivity, strPayFrequency, intPeriod);
                    }
                    else if (strPayFrequency == "2-weekly")
                    {
                        vdtActivity[0].dtmDueDate = vdtActivity[0].dtmDueDate.AddDays(14);
                        vdtActivity[0].dtmPayslipDate = vdtActivity[0].dtmPayslipDate.AddDays(14);
                        vdtActivity[0].lngPayWM = IncrementPayWM(vdtActivity, strPayFrequency, intPeriod);
                    }
                    else if (strPayFrequency == "4-weekly")
                    {
                        vdtActivity[0].dtmDueDate = vdtActivity[0].dtmDueDate.AddDays(28);
                        vdtActivity[0].dtmPayslipDate = vdtActivity[0].dtmPayslipDate.AddDays(28);
                        vdtActivity[0].lngPayWM = IncrementPayWM(vdtActivity, strPayFrequency, intPeriod);
                    }
                    else
                    {
                        // A weekly recurring type with a month-based pay frequency has no rule
                        // here, so it stops with an exception rather than guessing a step.
                        throw new Exception("Pay Frequency Not Present in Activity!");
                    }
                    
                }
                else if (vdtActivity[0].lngenmRecurringType == (int)DraleRix.WorkManagement.Enums.ActivityRecurringType.Monthly_Last_Day_Of_Month)
                {
                    // The month is added first and then snapped to the month end. This keeps a 31
                    // January due date from drifting: AddMonths gives 28 or 29 February, and the
                    // snap keeps it at the month end.
                    vdtActivity[0].dtmDueDate = objDate.GetDateOfLastDayOfTheMonth(vdtActivity[0].dtmDueDate.AddMonths(intPeriod));                    
                    blnRetVal = SetPayslipDateBasedOnDueDate(ref vdtActivity, intPeriod, vintPKCompany);
                    vdtActivity[0].lngPayWM = IncrementPayWM(vdtActivity, strPayFrequency, intPeriod);
                }
                else if (vdtActivity[0].lngenmRecurringType == (int)DraleRix.WorkManagement.Enums.ActivityRecurringType.Monthly_Specific_Day_Number_In_Month)
                {
                    // lngDayInMonth is capped at the length of the current due date's month, so a
                    // 31 against a 30-day month gives the 30th.
                    DateTime dtmDueDate = new DateTime(vdtActivity[0].dtmDueDate.Year, vdtActivity[0].dtmDueDate.Month, Math.Min(vdtActivity[0].lngDayInMonth, DateTime.DaysInMonth(vdtActivity[0].dtmDueDate.Year, vdtActivity[0].dtmDueDate.Month)));
                    // The stored day number is passed again so that a month shortened by AddMonths
                    // (31 January to 28 February) can be pushed back to the requested day where
                    // the target month allows it.
                    vdtActivity[0].dtmDueDate = objDate.GetDateOfSpecifiedDayInMonth(dtmDueDate.AddMonths(intPeriod), vdtActivity[0].lngDayInMonth);
                    
                    blnRetVal = SetPayslipDateBasedOnDueDate(ref vdtActivity, intPeriod, vintPKCompany);
                    vdtActivity[0].lngPayWM = IncrementPayWM(vdtActivity, strPayFrequency, intPeriod);
                }
                else if (vdtActivity[0].lngenmRecurringType == (int)DraleRix.WorkManagement.Enums.ActivityRecurringType.Monthly_Specific_Day_Within_Week_Of_Month)
                {
                    var objEnumConversion = new DraleRix.Payroll.Calendar.EnumConversion.clsEnumConversion();
                    DraleRix.Payroll.Calendar.Enums.DayOfWeek enmDayOfWeek = new DraleRix.Payroll.Calendar.Enums.DayOfWeek();
                    DraleRix.Payroll.Calendar.Enums.WeekInMonth enmWeekInMonth = new DraleRix.Payroll.Calendar.Enums.WeekInMonth();
                    
                    // The stored integers are turned into the calendar enums that
                    // GetDateOfSpecifiedWeekAndDayInTheWeekOfThatMonth expects. The conversion
                    // results are not checked, so any unmatched value leaves the enum at its
                    // default.
                    objEnumConversion.GetDayOfTheWeekEnumFromInt(vdtActivity[0].lngenmDayOfWeek, ref enmDayOfWeek);
                    objEnumConversion.GetWeekPositionInMonthEnumFromInt(vdtActivity[0].lngenmWeekInMonth, ref enmWeekInMonth);

                    // The week and day rule is applied to a date already moved by intPeriod
                    // months, so only the month and year of that shifted date matter.
                    vdtActivity[0].dtmDueDate = objDate.GetDateOfSpecifiedWeekAndDayInTheWeekOfThatMonth(enmWeekInMonth, enmDayOfWeek, vdtActivity[0].dtmDueDate.AddMonths(intPeriod));

                    blnRetVal = SetPayslipDateBasedOnDueDate(ref vdtActivity, intPeriod, vintPKCompany);
                    vdtActivity[0].lngPayWM = IncrementPayWM(vdtActivity, strPayFrequency, intPeriod);
                }
                else
                {   
                    // In the non-recurring path the payslip date moves first and the due date is
                    // then set equal to it. The two stay the same date for every later activity.
                    if (strPayFrequency == "Weekly")
                    {
                        vdtActivity[0].dtmPayslipDate = vdtActivity[0].dtmPayslipDate.AddDays(7);
                        vdtActivity[0].dtmDueDate = vdtActivity[0].dtmPayslipDate;
                        vdtActivity[0].lngPayWM = IncrementPayWM(vdtActivity, strPayFrequency, intPeriod);
                    }
                    else if (strPayFrequency == "2-weekly")
                    {
                        vdtActivity[0].dtmPayslipDate = vdtActivity[0].dtmPayslipDate.AddDays(14);
                        vdtActivity[0].dtmDueDate = vdtActivity[0].dtmPayslipDate;                        
                        vdtActivity[0].lngPayWM = IncrementPayWM(vdtActivity, strPayFrequency, intPeriod);
                    }
                    else if (strPayFrequency == "4-weekly")
                    {
                        vdtActivity[0].dtmPayslipDate = vdtActivity[0].dtmPayslipDate.AddDays(28);
                        vdtActivity[0].dtmDueDate = vdtActivity[0].dtmPayslipDate;                        
                        vdtActivity[0].lngPayWM = IncrementPayWM(vdtActivity, strPayFrequency, intPeriod);
                    }
                    else
                    {
                        // Month-based non-recurring activities take their payslip date from the
                        // company's payslip setting, and the due date copies it.
                        blnRetVal = SetPayslipDateBasedOnDueDate(ref vdtActivity, intPeriod, vintPKCompany);
                        vdtActivity[0].dtmDueDate = vdtActivity[0].dtmPayslipDate;
                        vdtActivity[0].lngPayWM = IncrementPayWM(vdtActivity, strPayFrequency, intPeriod);
                    }
                    
                    
                }                
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }

            return true;
        }



        
        /// <summary>
        /// This function accepts as input the activity row with the PayFrequency key value and outputs an Int32 containing the incremental value of months for the activity
        /// </summary>
        /// <param name="vdtActivity"></param>
        /// <returns></returns>
        private Int32 GetPayFrequencyIncrement(dstActivity.tblActivityDataTable vdtActivity)
        {
            // Maps the activity's pay frequency to its step size: months for monthly, quarterly,
            // six-monthly and yearly, and weeks for weekly, 2-weekly and 4-weekly. Any enum value
            // not listed keeps the default of 1.
            Boolean blnRetVal = true;
            DraleRix.Payroll.Enums.PayFrequency enmPayFrequency = new DraleRix.Payroll.Enums.PayFrequency();
            clsLUPayFrequency objPayFrequency = new clsLUPayFrequency();
            Int32 intRetVal = 1;

            try
            {
                blnRetVal = objPayFrequency.GetEnumFromPK(ref enmPayFrequency, vdtActivity[0].lngFKLUPayFrequency);

                if (blnRetVal == true)
                {
                    switch (enmPayFrequency)
                    {
                        case DraleRix.Payroll.Enums.PayFrequency.TwoWeekly:
                            intRetVal = 2;
                            break;
                        case DraleRix.Payroll.Enums.PayFrequency.FourWeekly:
                            intRetVal = 4;
                            break;
                        case DraleRix.Payroll.Enums.PayFrequency.Yearly:
                            intRetVal = 12;
                            break;
                        case DraleRix.Payroll.Enums.PayFrequency.SixMonthly:
                            intRetVal = 6;
                            break;
                        case DraleRix.Payroll.Enums.PayFrequency.Monthly:
                            intRetVal = 1;
                            break;
                        case DraleRix.Payroll.Enums.PayFrequency.Quarterly:
                            intRetVal = 3;
                            break;
                        case DraleRix.Payroll.Enums.PayFrequency.Weekly:
                            intRetVal = 1;
                            break;                        
                    }

                }
                else
                {
                    // A failed lookup is raised as an exception, so callers never receive a step
                    // of 1 for an unknown frequency without knowing it.
                    throw new Exception("Error returning pay frequency enumeration to derive increment value.");
                }
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }
            return intRetVal;
        }


        /// <summary>
        /// Moves the first row's payslip date forward by vintIncrement months and re-applies the
        /// company's payslip rule. The company must have a row for vintPKCompany, because row 0 is
        /// read without a count check.
        /// </summary>
        private bool SetPayslipDateBasedOnDueDate(ref dstActivity.tblActivityDataTable vdtActivity, Int32 vintIncrement, Int32 vintPKCompany)
        {
            Boolean blnRetVal = true;

            clsCompany objCompany = new clsCompany();
            dstCompany.tblCompanyDataTable dtCompany = new dstCompany.tblCompanyDataTable();
            DraleRix.Generic.clsDate objDate = new DraleRix.Generic.clsDate();

            DraleRix.Payroll.Calendar.EnumConversion.clsEnumConversion objEnumConv = new DraleRix.Payroll.Calendar.EnumConversion.clsEnumConversion();
            
            try
            {

                blnRetVal = objCompany.GetCompanyRow(vintPKCompany, ref dtCompany);

                if (blnRetVal == true)
                {
                    DraleRix.Payroll.Calendar.Enums.DayOfWeek enmDayOfWeek = new DraleRix.Payroll.Calendar.Enums.DayOfWeek();
                    DraleRix.Payroll.Calendar.Enums.WeekInMonth enmWeekInMonth = new DraleRix.Payroll.Calendar.Enums.WeekInMonth();

                    // Both conversions overwrite blnRetVal, so only the second result survives.
                    // These values matter only for setting 2.
                    blnRetVal = objEnumConv.GetDayOfTheWeekEnumFromInt(dtCompany[0].lngenmDayOfWeek, ref enmDayOfWeek);
                    blnRetVal = objEnumConv.GetWeekPositionInMonthEnumFromInt(dtCompany[0].lngenmWeekInMonth, ref enmWeekInMonth);

                    // 1 is a fixed day of the month, 2 is a set week and weekday, and 0 is the
                    // last day of the month. Any other setting leaves the payslip date unchanged
                    // and not advanced.
                    switch (dtCompany[0].lngenmMonthlyPayslipDateSetting)
                    {
                        //Day Of The Month
                        case (int)DraleRix.Payroll.Enums.MonthlyPayslipDateSetting.DayOfMonth:
                            vdtActivity[0].dtmPayslipDate = objDate.GetDateOfSpecifiedDayInMonth(vdtActivity[0].dtmPayslipDate.AddMonths(vintIncrement), dtCompany[0].lngDayOfMonth);
                            break;
                        //Day Of The Week
                        case (int)DraleRix.Payroll.Enums.MonthlyPayslipDateSetting.WeekInMonthAndDayOfWeek:
                            vdtActivity[0].dtmPayslipDate = objDate.GetDateOfSpecifiedWeekAndDayInTheWeekOfThatMonth(enmWeekInMonth, enmDayOfWeek, vdtActivity[0].dtmPayslipDate.AddMonths(vintIncrement));
                            break;
                        //Last Working Day of the Month
                        case (int)DraleRix.Payroll.Enums.MonthlyPayslipDateSetting.LastDayOfMonth:
                            vdtActivity[0].dtmPayslipDate = objDate.GetDateOfLastDayOfTheMonth(vdtActivity[0].dtmPayslipDate.AddMonths(vintIncrement));
                            break;
                    }
                }
                
            }
            catch (Exception exc)
            {
                throw exc;
            }

            return blnRetVal;
        }




        /// <summary>
        /// Copies the advanced row into a fresh row for a new activity. Progress and state start at
        /// 1, actual duration at 0 and actual dates at the 1800 sentinel, created and modified
        /// times are set to now, and the tax year is recalculated from the new payslip date.
        /// </summary>
        private void TransferValuesToNewDataTable(dstActivity.tblActivityDataTable vdtActivity, ref dstActivity.tblActivityDataTable rdtActivityNewValues)
        {
            //get a new row
            DraleRix.Generic.clsDate objDate = new DraleRix.Generic.clsDate();
            dstActivity.tblActivityRow drTarget = (dstActivity.tblActivityRow)rdtActivityNewValues.NewRow();
            drTarget.blnRecurringActivity = vdtActivity[0].blnRecurringActivity;
            drTarget.dblActualDuration = 0;
            drTarget.dblEstimatedDuration = vdtActivity[0].dblEstimatedDuration; 
            // "01/01/1800" parses to the same date under both day-first and month-first cultures,
            // so this sentinel does not depend on the current culture.
            drTarget.dtmActualEnd = Convert.ToDateTime("01/01/1800");    
            drTarget.dtmActualStart = Convert.ToDateTime("01/01/1800");
            drTarget.dtmCreatedOn = DateTime.Now;
            drTarget.dtmDueDate = vdtActivity[0].dtmDueDate;
            drTarget.dtmModifiedOn = DateTime.Now;
            drTarget.lngenmAction = vdtActivity[0].lngenmAction;
            drTarget.lngenmProgress = (int)DraleRix.WorkManagement.Enums.ActivityProgress.Scheduled;
            drTarget.lngenmRecurringType = vdtActivity[0].lngenmRecurringType;
            drTarget.lngenmState = (int)DraleRix.WorkManagement.Enums.ActivityState.Active;
            drTarget.lngFKAssignedTo = vdtActivity[0].lngFKAssignedTo;
            drTarget.lngFKCreatedBy = vdtActivity[0].lngFKCreatedBy;
            drTarget.lngFKLUActivityGroup = vdtActivity[0].lngFKLUActivityGroup;
            drTarget.lngFKLUActivityType = vdtActivity[0].lngFKLUActivityType;
            drTarget.lngFKLUPayFrequency = vdtActivity[0].lngFKLUPayFrequency;
            drTarget.lngFKOwner = vdtActivity[0].lngFKOwner;
            // A PK of 0 makes SaveRow take the insert path, so the row is always a new activity.
            drTarget.lngPKActivity = 0;
            drTarget.strDescription = vdtActivity[0].strDescription;
            drTarget.strSubject = vdtActivity[0].strSubject;
            drTarget.lngenmRecurringType = vdtActivity[0].lngenmRecurringType;
            drTarget.lngenmDayOfWeek = vdtActivity[0].lngenmDayOfWeek;
            drTarget.lngenmWeekInMonth = vdtActivity[0].lngenmWeekInMonth;
            drTarget.lngDayInMonth = vdtActivity[0].lngDayInMonth;
            drTarget.lngPayWM = vdtActivity[0].lngPayWM;
            drTarget.dtmPayslipDate = vdtActivity[0].dtmPayslipDate;            
            drTarget.strTaxYear = objDate.GetTaxYearFromDate(vdtActivity[0].dtmPayslipDate);


            //datatables are not strongly typed here so add row where exisiting table is referenced.
            rdtActivityNewValues.Rows.Add(drTarget);


        }


        #region Standard Business Class Select Commands

        /// <summary>
        /// Fills rdtActivity with the row for vintPK. An unknown PK can leave the table empty, so
        /// callers indexing row 0 must check the count first.
        /// </summary>
        public Boolean GetActivityRow(Int32 vintPK, ref dstActivity.tblActivityDataTable rdtActivity)
        {
            Boolean blnRetVal = true;
            clsDALActivity objDALActivity = new clsDALActivity();

            try
            {
                blnRetVal = objDALActivity.SelectRow(vintPK, ref rdtActivity);
            }
            catch (SqlException sqlexc)
            {
                blnRetVal = false;
                throw sqlexc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }

            return blnRetVal;
        }

        /// <summary>
        /// This function mirrors the functionality of the DAL method in the equivalent DAL function. This function is included to ensure consistency at the DAL. BLL contract.
        /// </summary>
        /// <param name="rdtActivity">The passed in datatable will be fully populated with all activity rows.</param>
        /// <returns></returns>
        public Boolean GetActivityRows(ref dstActivity.tblActivityDataTable rdtActivity)
        {
            Boolean blnRetVal = true;
            clsDALActivity objDALActivity = new clsDALActivity();

            try
            {
                blnRetVal = objDALActivity.SelectRows(ref rdtActivity);
            }
            catch (SqlException sqlexc)
            {
                blnRetVal = false;
                throw sqlexc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }
            return blnRetVal;
        }
        #endregion


        #region Standard Business Class Delete Commands

        public Boolean DeleteActivityRow(Int32 vintPK)
        {
            Boolean blnRetVal = true;
            clsDALActivity objDALActivity = new clsDALActivity();

            try
            {
                blnRetVal = objDALActivity.DeleteRow(vintPK);
            }
            catch (SqlException sqlexc)
            {
                blnRetVal = false;
                throw sqlexc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }
            return blnRetVal;
        }

        /// <summary>
        /// This method mirrors the same method functionality at the DAL. It is included to ensure its visibility from the BLL.
        /// </summary>
        /// <returns></returns>
        public Boolean DeleteActivityRows()
        {
            Boolean blnRetVal = true;
            clsDALActivity objDALActivity = new clsDALActivity();

            try
            {
                blnRetVal = objDALActivity.DeleteRows();
            }
            catch (SqlException sqlexc)
            {
                blnRetVal = false;
                throw sqlexc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }
            return blnRetVal;
        }
        #endregion


        #region Standard Business Class Insert, Update Commands, Non Transaction Method

        /// <summary>
        /// Validates first and inserts only if validation passes. Validation failures come back as
        /// false with messages in rlsBLLMessage, and database failures propagate as exceptions.
        /// </summary>
        public Boolean InsertRow(dstActivity.tblActivityRow vdrActivity, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnRetVal = true;
            clsDALActivity objDALActivity = new clsDALActivity();
            clsActivityValidate clsActivityValidate = new clsActivityValidate();

            try
            {
                if (clsActivityValidate.ValidateActivity(vdrActivity, ref rlsBLLMessage))
                {
                    blnRetVal = objDALActivity.InsertRow(vdrActivity, ref rintPKRowJustInserted);
                }
                else
                {
                    blnRetVal = false;
                }
            }
            catch (SqlException sqlexc)
            {
                blnRetVal = false;
                throw sqlexc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }
            return blnRetVal;
        }

        /// <summary>
        /// This function accepts a SqlConnection and a SqlTransaction as part of the procedure values to allow for the method to be used in a Transaction without locking the database.
        /// to achieve the same we also have to pass in by reference the return values rcnn and rtrn.
        /// This is because after the first method that started the transaction iscomplete these values are null and we currently cannot access them in subsequent method calls.
        /// </summary>
        /// <param name="vdrActivity"></param>
        /// <param name="rintPKRowJustInserted"></param>
        /// <param name="rlsBLLMessage"></param>
        /// <returns></returns>
        public Boolean InsertRow(dstActivity.tblActivityRow vdrActivity, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnRetVal = true;
            clsDALActivity objDALActivity = new clsDALActivity();
            clsActivityValidate clsActivityValidate = new clsActivityValidate();

            try
            {
                if (clsActivityValidate.ValidateActivity(vdrActivity, ref rlsBLLMessage))
                {
                    blnRetVal = objDALActivity.InsertRow(vdrActivity, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRetVal = false;
                }
            }
            catch (SqlException sqlexc)
            {
                blnRetVal = false;
                throw sqlexc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }
            return blnRetVal;
        }


        /// <summary>
        /// Only updates if the updates are of the required quality. This is regulated by the else clause.
        /// </summary>
        /// <param name="vdrActivity"></param>
        /// <param name="rlsBLLMessage"></param>
        /// <returns></returns>
        public Boolean UpdateRow(dstActivity.tblActivityRow vdrActivity, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnRetVal = true;
            clsDALActivity objDALActivity = new clsDALActivity();
            clsActivityValidate clsActivityValidate = new clsActivityValidate();

            try
            {
                if (clsActivityValidate.ValidateActivity(vdrActivity, ref rlsBLLMessage))
                {
                    blnRetVal = objDALActivity.UpdateRow(vdrActivity);
                }
                else
                {
                    blnRetVal = false;
                }
            }
            catch (SqlException sqlexc)
            {
                blnRetVal = false;
                throw sqlexc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }
            return blnRetVal;
        }


        /// <summary>
        /// This function accepts a SqlConnection and a SqlTransaction as part of the procedure values to allow for the method to be used in a Transaction without locking the database.
        /// to achieve the same we also have to pass in by reference the return values rcnn and rtrn.
        /// This is because after the first method that started the transaction iscomplete these values are null and we currently cannot access them in subsequent method calls.
       
        /// </summary>
        /// <param name="vdrActivity"></param>
        /// <param name="rlsBLLMessage"></param>
        /// <param name="rcnn"></param>
        /// <param name="rtrn"></param>
        /// <returns></returns>
        public Boolean UpdateRow(dstActivity.tblActivityRow vdrActivity, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnRetVal = true;
            clsDALActivity objDALActivity = new clsDALActivity();
            clsActivityValidate clsActivityValidate = new clsActivityValidate();

            try
            {
                if (clsActivityValidate.ValidateActivity(vdrActivity, ref rlsBLLMessage))
                {
                    blnRetVal = objDALActivity.UpdateRow(vdrActivity, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRetVal = false;
                }
            }
            catch (SqlException sqlexc)
            {
                blnRetVal = false;
                throw sqlexc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }
            return blnRetVal;
        }


        /// <summary>
        /// This function is provided as a convenience method that allows the calling function to save a row without specifying whether it is an update or insert. 
        /// the method relies on the object primary key to differentiate. If it is greater than 0 it must be an update, else it must be an insert.
        /// </summary>
        /// <param name="vdrActivity"></param>
        /// <param name="rintPKRowJustInserted"></param>
        /// <param name="rlsBLLMessage"></param>
        public Boolean SaveRow(dstActivity.tblActivityRow vdrActivity, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnRetVal = true;
            clsDALActivity objDALActivity = new clsDALActivity();

            try
            {
                if (vdrActivity.lngPKActivity > 0)
                {
                    blnRetVal = objDALActivity.UpdateRow(vdrActivity);
                }
                else
                {
                    blnRetVal = objDALActivity.InsertRow(vdrActivity, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException sqlexc)
            {
                blnRetVal = false;
                throw sqlexc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }
            return blnRetVal;
        }


        /// <summary>
        /// This function is provided as a convenience method that allows the calling function to save a row without specifying whether it is an update or insert. 
        /// the method relies on the object primary key to differentiate. If it is greater than 0 it must be an update, else it must be an insert.
        /// This function accepts a SqlConnection and a SqlTransaction as part of the procedure values to allow for the method to be used in a Transaction without locking the database.
        /// to achieve the same we also have to pass in by reference the return values rcnn and rtrn.
        /// This is because after the first method that started the transaction iscomplete these values are null and we currently cannot access them in subsequent method calls.
        /// </summary>
        /// <param name="vdrActivity"></param>
        /// <param name="rintPKRowJustInserted"></param>
        /// <param name="rlsBLLMessage"></param>
        /// <param name="rcnn"></param>
        /// <param name="rtrn"></param>
        /// <returns></returns>
        public Boolean SaveRow(dstActivity.tblActivityRow vdrActivity, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnRetVal = true;
            clsDALActivity objDALActivity = new clsDALActivity();

            try
            {
                if (vdrActivity.lngPKActivity > 0)
                {
                    blnRetVal = objDALActivity.UpdateRow(vdrActivity, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRetVal = objDALActivity.InsertRow(vdrActivity, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }

            }
            catch (SqlException sqlexc)
            {
                blnRetVal = false;
                throw sqlexc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }
            return blnRetVal;
        }

        #endregion


        #region Methods for Filtering

        #region SelectBy FK Methods

        public Boolean GetRowsByFKLUActivityType(Int32 vintFK, ref dstActivity.tblActivityDataTable rdtActivity)
        {
            Boolean blnRetVal = true;
            clsDALActivity objDALActivity = new clsDALActivity();

            try
            {
                blnRetVal = objDALActivity.SelectByFKLUActivityType(vintFK, ref rdtActivity);
            }
            catch (SqlException sqlexc)
            {
                blnRetVal = false;
                throw sqlexc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }
            return blnRetVal;
        }

        public Boolean GetRowsByFKLUPayFrequency(Int32 vintFK, ref dstActivity.tblActivityDataTable rdtActivity)
        {
            Boolean blnRetVal = true;
            clsDALActivity objDALActivity = new clsDALActivity();

            try
            {
                blnRetVal = objDALActivity.SelectByFKLUPayFrequency(vintFK, ref rdtActivity);
            }
            catch (SqlException sqlexc)
            {
                blnRetVal = false;
                throw sqlexc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }
            return blnRetVal;
        }


        public Boolean GetRowsByFKCreatedBy(Int32 vintFK, ref dstActivity.tblActivityDataTable rdtActivity)
        {
            Boolean blnRetVal = true;
            clsDALActivity objDALActivity = new clsDALActivity();

            try
            {
                blnRetVal = objDALActivity.SelectByFKCreatedBy(vintFK, ref rdtActivity);
            }
            catch (SqlException sqlexc)
            {
                blnRetVal = false;
                throw sqlexc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }
            return blnRetVal;
        }


        public Boolean GetRowsByFKAssignedTo(Int32 vintFK, ref dstActivity.tblActivityDataTable rdtActivity)
        {
            Boolean blnRetVal = true;
            clsDALActivity objDALActivity = new clsDALActivity();

            try
            {
                blnRetVal = objDALActivity.SelectByFKAssignedTo(vintFK, ref rdtActivity);
            }
            catch (SqlException sqlexc)
            {
                blnRetVal = false;
                throw sqlexc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }
            return blnRetVal;
        }


        public Boolean GetRowsByFKOwner(Int32 vintFK, ref dstActivity.tblActivityDataTable rdtActivity)
        {
            Boolean blnRetVal = true;
            clsDALActivity objDALActivity = new clsDALActivity();

            try
            {
                blnRetVal = objDALActivity.SelectByFKOwner(vintFK, ref rdtActivity);
            }
            catch (SqlException sqlexc)
            {
                blnRetVal = false;
                throw sqlexc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }
            return blnRetVal;
        }


        public Boolean GetRowsByFKLUActivityGroup(Int32 vintFK, ref dstActivity.tblActivityDataTable rdtActivity)
        {
            Boolean blnRetVal = true;
            clsDALActivity objDALActivity = new clsDALActivity();

            try
            {
                blnRetVal = objDALActivity.SelectByFKLUActivityGroup(vintFK, ref rdtActivity);
            }
            catch (SqlException sqlexc)
            {
                blnRetVal = false;
                throw sqlexc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }
            return blnRetVal;
        }

        #endregion


        #region FilterBy FK Methods
        public Boolean DeleteRowsByFKLUActivityType(Int32 vintFK)
        {
            Boolean blnRetVal = true;
            clsDALActivity objDALActivity = new clsDALActivity();

            try
            {
                blnRetVal = objDALActivity.DeleteByFKLUActivityType(vintFK);
            }
            catch (SqlException sqlexc)
            {
                blnRetVal = false;
                throw sqlexc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }
            return blnRetVal;
        }


        public Boolean DeleteRowsByFKLUPayFrequency(Int32 vintFK)
        {
            Boolean blnRetVal = true;
            clsDALActivity objDALActivity = new clsDALActivity();

            try
            {
                blnRetVal = objDALActivity.DeleteByFKLUPayFrequency(vintFK);
            }
            catch (SqlException sqlexc)
            {
                blnRetVal = false;
                throw sqlexc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }
            return blnRetVal;
        }


        public Boolean DeleteRowsByFKCreatedBy(Int32 vintFK)
        {
            Boolean blnRetVal = true;
            clsDALActivity objDALActivity = new clsDALActivity();

            try
            {
                blnRetVal = objDALActivity.DeleteByFKCreatedBy(vintFK);
            }
            catch (SqlException sqlexc)
            {
                blnRetVal = false;
                throw sqlexc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }
            return blnRetVal;
        }


        public Boolean DeleteRowsByFKAssignedTo(Int32 vintFK)
        {
            Boolean blnRetVal = true;
            clsDALActivity objDALActivity = new clsDALActivity();

            try
            {
                blnRetVal = objDALActivity.DeleteByFKAssignedTo(vintFK);
            }
            catch (SqlException sqlexc)
            {
                blnRetVal = false;
                throw sqlexc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }
            return blnRetVal;
        }



        public Boolean DeleteRowsByFKOwner(Int32 vintFK)
        {
            Boolean blnRetVal = true;
            clsDALActivity objDALActivity = new clsDALActivity();

            try
            {
                blnRetVal = objDALActivity.DeleteByFKOwner(vintFK);
            }
            catch (SqlException sqlexc)
            {
                blnRetVal = false;
                throw sqlexc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }
            return blnRetVal;
        }



        public Boolean DeleteRowsByFKLUActivityGroup(Int32 vintFK)
        {
            Boolean blnRetVal = true;
            clsDALActivity objDALActivity = new clsDALActivity();

            try
            {
                blnRetVal = objDALActivity.DeleteByFKLUActivityGroup(vintFK);
            }
            catch (SqlException sqlexc)
            {
                blnRetVal = false;
                throw sqlexc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }
            return blnRetVal;
        }

        #endregion
        #endregion
    }

 
    

}
