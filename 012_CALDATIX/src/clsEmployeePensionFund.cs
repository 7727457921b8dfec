using System;
using System.Collections.Generic;
using System.Linq;
using BELNETIX;
using clsDefaultColumnValues = DraleRix.Generic.Constants.clsDefaultColumnValues;

namespace CALDATIX
{
    /// <summary>
    /// Class that contains methods that deal with Employee Pension Fund tasks
    /// </summary>
    public class clsEmployeePensionFund
    {
        /// <summary>
        /// Reads the auto-enrolment pension view rows for one employee into the supplied table. The
        /// result is whatever the data layer reports; exceptions are rethrown to the caller, so a
        /// false return only comes from the data layer itself.
        /// </summary>
        public bool GetEmployeeAEPension(int vintFK , ref dstxEmployeeAutoEnrolmentPension.vwEmployeeAutoEnrolmentPensionByEmployeeDataTable rdtEmployeeAEPension)
        {
            bool vblnSucceeded = true;
            clsDALEmployeePensionFund clsDALEmployeePensionFund = new clsDALEmployeePensionFund();
            try
            {
                vblnSucceeded = clsDALEmployeePensionFund.SelectEmployeeAEPensionByFKEmployee(vintFK, ref rdtEmployeeAEPension );
                
            }
            catch (System.Data.SqlClient.SqlException sqlEx)
            {
                vblnSucceeded = false;
                // Rethrowing with "throw sqlEx" resets the stack trace to this line, so traces
                // from this layer start here rather than inside the data layer.
                throw sqlEx;
            }
            catch (Exception ex)
            {
                vblnSucceeded = false;
                throw ex;
            }
            return vblnSucceeded;
        }

        /// <summary>
        /// Works out the earliest date a worker can join a scheme. The order of tests sets the
        /// priority: a postponement date wins over the join date, and the join date wins over the
        /// staging date only when it is later. Returns false, and adds a Critical message, when
        /// none of the three gives a date.
        /// </summary>
        public bool GetPotentionalSchemeJoinDate(DateTime vdtmWorkerPostponement, DateTime vdtmJoinDate, DateTime vdtmStagingDate ,
                                                 ref DateTime rdtmPotentialSchemeJoinDate , ref List<clsBLLMessage> rlsBLLMessages)
        {
            bool vblnSucceeded = true;
            try
            {
                // A postponement counts as set only when it is later than the default column
                // value, since unset date columns hold that default rather than null.
                if (vdtmWorkerPostponement > clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                {
                    // The worker may join on the day after postponement ends, so a postponement
                    // ending on 31 March gives a join date of 1 April.
                    rdtmPotentialSchemeJoinDate = vdtmWorkerPostponement.AddDays(1);
                }
                else if (vdtmJoinDate > vdtmStagingDate)
                {
                    rdtmPotentialSchemeJoinDate = vdtmJoinDate;
                }
                else if (vdtmStagingDate > clsDefaultColumnValues.dtm_DEFAULT_VALUE)
                {
                    rdtmPotentialSchemeJoinDate = vdtmStagingDate;
                }
                else
                {
                    // In this branch rdtmPotentialSchemeJoinDate is left as the caller passed it,
                    // so callers must check the return value before using the date.
                    vblnSucceeded = false;
                    // The message is added to the caller's list, so earlier messages in that list
                    // are kept and the list must not be null.
                    rlsBLLMessages.Add(new clsBLLMessage("Staging date has not been specified for company", clsEnum.enmMessageType.Critical));
                }                
            }
            catch (Exception ex)
            {
                vblnSucceeded = false;
                throw ex;
            }

            return vblnSucceeded;
        }


        #region Public methods
        /// <summary>
        /// Selects a record from the tblEmployeePensionFund for a given key.
        /// </summary>
        /// <param name="vintPK">The primary key value of the row to select.</param>
        /// <param name="rdtEmployeePensionFund">The data table passed to the database layer to read the data into.</param>
        /// <returns>Returns a boolean value indicating success or failure.</returns>
        public bool GetEmployeePensionFundRow(int vintPK, ref dstEmployeePensionFund.tblEmployeePensionFundDataTable rdtEmployeePensionFund)
        {
            bool vblnSucceeded = true;
            clsDALEmployeePensionFund clsDALEmployeePensionFund = new clsDALEmployeePensionFund();
            try
            {
                vblnSucceeded = clsDALEmployeePensionFund.SelectRow(vintPK, ref rdtEmployeePensionFund);
            }
            catch (System.Data.SqlClient.SqlException sqlEx)
            {
                vblnSucceeded = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                vblnSucceeded = false;
                throw ex;
            }
            return vblnSucceeded;
        }

        /// <summary>
        /// Selects all records from the tblEmployeePensionFund table.
        /// </summary>
        /// <param name="rdtEmployeePensionFund">The data table passed to the database layer to read the data into.</param>
        /// <returns>Returns a boolean value indicating success or failure.</returns>
        public bool GetEmployeePensionFundRows(ref dstEmployeePensionFund.tblEmployeePensionFundDataTable rdtEmployeePensionFund)
        {
            bool vblnSucceeded = true;
            clsDALEmployeePensionFund clsDALEmployeePensionFund = new clsDALEmployeePensionFund();
            try
            {
                vblnSucceeded = clsDALEmployeePensionFund.SelectRows(ref rdtEmployeePensionFund);
            }
            catch (System.Data.SqlClient.SqlException sqlEx)
            {
                vblnSucceeded = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                vblnSucceeded = false;
                throw ex;
            }
            return vblnSucceeded;
        }

        /// <summary>
        /// Deletes one record from the tblEmployeePensionFund for a given key.
        /// </summary>
        /// <param name="vintPK">The primary key value of the row to delete.</param>
        /// <returns>Returns a boolean value indicating success or failure.</returns>
        public bool DeleteEmployeePensionFundRow(int vintPK)
        {
            bool vblnSucceeded = true;
            clsDALEmployeePensionFund clsDALEmployeePensionFund = new clsDALEmployeePensionFund();
            try
            {
                vblnSucceeded = clsDALEmployeePensionFund.DeleteRow(vintPK);
            }
            catch (System.Data.SqlClient.SqlException sqlEx)
            {
                vblnSucceeded = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                vblnSucceeded = false;
                throw ex;
            }
            return vblnSucceeded;
        }

        /// <summary>
        /// Deletes all records from the tblEmployeePensionFund table.
        /// </summary>
        /// <returns>Returns a boolean value indicating success or failure.</returns>
        public bool DeleteEmployeePensionFundRows()
        {
            // Deletes every row in tblEmployeePensionFund, not just one employee's rows.
            bool vblnSucceeded = true;
            clsDALEmployeePensionFund clsDALEmployeePensionFund = new clsDALEmployeePensionFund();
            try
            {
                vblnSucceeded = clsDALEmployeePensionFund.DeleteRows();
            }
            catch (System.Data.SqlClient.SqlException sqlEx)
            {
                vblnSucceeded = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                vblnSucceeded = false;
                throw ex;
            }
            return vblnSucceeded;
        }
        
        /// <summary>
        /// Inserts a new record in the tblEmployeePensionFund table 
        /// for the values provided.        
        /// </summary>
        /// <param name="vdrEmployeePensionFund">The data row containing the data to be inserted into the tblEmployeePensionFund table.</param>
        /// <param name="rintPKRowJustInserted">The primary key of the row just inserted</param>
        /// <returns>Returns a boolean value indicating success or failure.</returns>
        public bool InsertRow(dstEmployeePensionFund.tblEmployeePensionFundRow vdrEmployeePensionFund, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool vblnSucceeded = true;
            clsDALEmployeePensionFund clsDALEmployeePensionFund = new clsDALEmployeePensionFund();
            clsEmployeePensionFundValidate clsEmployeePensionFundValidate = new clsEmployeePensionFundValidate();
            try
            {
                // Validation runs before the insert. When it fails, nothing is written and
                // rintPKRowJustInserted keeps its incoming value; the reasons are in
                // rlsBLLMessage.
                if (clsEmployeePensionFundValidate.ValidateEmployeePensionFund(vdrEmployeePensionFund, ref rlsBLLMessage))
                {
                    vblnSucceeded = clsDALEmployeePensionFund.InsertRow(vdrEmployeePensionFund, ref rintPKRowJustInserted);
                }
                else
                {
                    vblnSucceeded = false;
                }
            }
            catch (System.Data.SqlClient.SqlException sqlEx)
            {
                vblnSucceeded = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                vblnSucceeded = false;
                throw ex;
            }
            return vblnSucceeded;
        }

        /// <summary>
        /// Inserts a new record in the tblEmployeePensionFund table 
        /// for the values provided.        
        /// </summary>
        /// <param name="vdrEmployeePensionFund">The data row containing the data to be inserted into the tblEmployeePensionFund table.</param>
        /// <param name="rintPKRowJustInserted">The primary key of the row just inserted</param>
        /// <returns>Returns a boolean value indicating success or failure.</returns>
        public bool InsertRow(dstEmployeePensionFund.tblEmployeePensionFundRow vdrEmployeePensionFund, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            // Same as the overload above, but it uses the caller's connection and transaction, so
            // the insert commits or rolls back with the caller's other work. This method never
            // commits, rolls back or closes them.
            bool vblnSucceeded = true;
            clsDALEmployeePensionFund clsDALEmployeePensionFund = new clsDALEmployeePensionFund();
            clsEmployeePensionFundValidate clsEmployeePensionFundValidate = new clsEmployeePensionFundValidate();
            try
            {
                if (clsEmployeePensionFundValidate.ValidateEmployeePensionFund(vdrEmployeePensionFund, ref rlsBLLMessage))
                {
                    // Passes rcnn and rtrn by ref, so the data layer may replace them and the
                    // caller sees any change.
                    vblnSucceeded = clsDALEmployeePensionFund.InsertRow(vdrEmployeePensionFund, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    vblnSucceeded = false;
                }
            }
            catch (System.Data.SqlClient.SqlException sqlEx)
            {
                vblnSucceeded = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                vblnSucceeded = false;
                throw ex;
            }
            return vblnSucceeded;
        }

        /// <summary>
        /// Updates a record in the tblEmployeePensionFund 
        /// based on the values provided.
        /// </summary>
        /// <param name="vdrEmployeePensionFund">The data row containing the data to be updated in the tblEmployeePensionFund table.</param>
        /// <returns>Returns a boolean value indicating success or failure.</returns>
        public bool UpdateRow(dstEmployeePensionFund.tblEmployeePensionFundRow vdrEmployeePensionFund, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool vblnSucceeded = true;
            clsDALEmployeePensionFund clsDALEmployeePensionFund = new clsDALEmployeePensionFund();
            clsEmployeePensionFundValidate clsEmployeePensionFundValidate = new clsEmployeePensionFundValidate();
            try
            {
                // Rows that fail validation are never sent to the database; the method returns
                // false and the messages explain why.
                if (clsEmployeePensionFundValidate.ValidateEmployeePensionFund(vdrEmployeePensionFund, ref rlsBLLMessage))
                {
                    vblnSucceeded = clsDALEmployeePensionFund.UpdateRow(vdrEmployeePensionFund);
                }
                else
                {
                    vblnSucceeded = false;
                }
            }
            catch (System.Data.SqlClient.SqlException sqlEx)
            {
                vblnSucceeded = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                vblnSucceeded = false;
                throw ex;
            }
            return vblnSucceeded;
        }

        /// <summary>
        /// Updates a record in the tblEmployeePensionFund 
        /// based on the values provided.
        /// </summary>
        /// <param name="vdrEmployeePensionFund">The data row containing the data to be updated in the tblEmployeePensionFund table.</param>
        /// <returns>Returns a boolean value indicating success or failure.</returns>
        public bool UpdateRow(dstEmployeePensionFund.tblEmployeePensionFundRow vdrEmployeePensionFund, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            // This is the transactional form of UpdateRow. The caller owns the connection and
            // transaction, and this method never commits or closes them.
            bool vblnSucceeded = true;
            clsDALEmployeePensionFund clsDALEmployeePensionFund = new clsDALEmployeePensionFund();
            clsEmployeePensionFundValidate clsEmployeePensionFundValidate = new clsEmployeePensionFundValidate();
            try
            {
                if (clsEmployeePensionFundValidate.ValidateEmployeePensionFund(vdrEmployeePensionFund, ref rlsBLLMessage))
                {
                    vblnSucceeded = clsDALEmployeePensionFund.UpdateRow(vdrEmployeePensionFund, ref rcnn, ref rtrn);
                }
                else
                {
                    vblnSucceeded = false;
                }
            }
            catch (System.Data.SqlClient.SqlException sqlEx)
            {
                vblnSucceeded = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                vblnSucceeded = false;
                throw ex;
            }
            return vblnSucceeded;
        }

        /// <summary>
        /// Saves a row in the tblEmployeePensionFund Table.
        /// If the row does not contain a PK a new row is inserted else the row is updated.
        /// </summary>
        /// <param name="vdrEmployeePensionFund">The data row containing the cols to be saved.</param>
        /// <param name="rintPKRowJustInserted">The primary key of the row just inserted.</param>
        /// <returns>Returns a boolean value indicating success or failure.</returns>
        public bool SaveRow(dstEmployeePensionFund.tblEmployeePensionFundRow vdrEmployeePensionFund,
                             ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool vblnSucceeded = true;
            clsDALEmployeePensionFund clsDALEmployeePensionFund = new clsDALEmployeePensionFund();
            try
            {
                // A positive key means the row already exists and is updated; zero or a negative
                // key means it is new and is inserted. rintPKRowJustInserted is set only on the
                // insert path.
                if (vdrEmployeePensionFund.lngPKEmployeePensionFund > 0)
                {
                    vblnSucceeded = UpdateRow(vdrEmployeePensionFund, ref rlsBLLMessage);
                }
                else
                {
                    vblnSucceeded = InsertRow(vdrEmployeePensionFund, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }
            }
            catch (System.Data.SqlClient.SqlException sqlEx)
            {
                vblnSucceeded = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                vblnSucceeded = false;
                throw ex;
            }
            return vblnSucceeded;
        }

        /// <summary>
        /// Saves a row in the tblEmployeePensionFund Table.
        /// If the row does not contain a PK a new row is inserted else the row is updated.
        /// </summary>
        /// <param name="vdrEmployeePensionFund">The data row containing the cols to be saved.</param>
        /// <param name="rintPKRowJustInserted">The primary key of the row just inserted.</param>
        /// <returns>Returns a boolean value indicating success or failure.</returns>
        public bool SaveRow(dstEmployeePensionFund.tblEmployeePensionFundRow vdrEmployeePensionFund,
                             ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool vblnSucceeded = true;
            clsDALEmployeePensionFund clsDALEmployeePensionFund = new clsDALEmployeePensionFund();
            try
            {
                // Zero or a negative key means insert, and only that path writes back the new key.
                if (vdrEmployeePensionFund.lngPKEmployeePensionFund > 0)
                {
                    vblnSucceeded = UpdateRow(vdrEmployeePensionFund, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    vblnSucceeded = InsertRow(vdrEmployeePensionFund, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
            }
            catch (System.Data.SqlClient.SqlException sqlEx)
            {
                vblnSucceeded = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                vblnSucceeded = false;
                throw ex;
            }
            return vblnSucceeded;
        }

        /// <summary>
        /// Selects all records from the tblEmployeePensionFund that match a given fk.
        /// </summary>
        /// <param name="vintFK">The value of the fk to search for.</param>
        /// <param name="rdtEmployeePensionFund">The data table passed to the database layer to read the data into.</param>
        /// <returns>Returns a boolean value indicating success or failure.</returns>
        public bool GetRowsByFKEmployee(int vintFK, ref dstEmployeePensionFund.tblEmployeePensionFundDataTable rdtEmployeePensionFund)
        {
            bool vblnSucceeded = true;
            clsDALEmployeePensionFund clsDALEmployeePensionFund = new clsDALEmployeePensionFund();
            try
            {
                vblnSucceeded = clsDALEmployeePensionFund.SelectByFKEmployee(vintFK, ref rdtEmployeePensionFund);
            }
            catch (System.Data.SqlClient.SqlException sqlEx)
            {
                vblnSucceeded = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                vblnSucceeded = false;
                throw ex;
            }
            return vblnSucceeded;
        }

        /// <summary>
        /// Selects all records from the tblEmployeePensionFund that match a given fk.
        /// </summary>
        /// <param name="vintFK">The value of the fk to search for.</param>
        /// <param name="rdtEmployeePensionFund">The data table passed to the database layer to read the data into.</param>
        /// <returns>Returns a boolean value indicating success or failure.</returns>
        public bool GetRowsByFKPensionFund(int vintFK, ref dstEmployeePensionFund.tblEmployeePensionFundDataTable rdtEmployeePensionFund)
        {
            bool vblnSucceeded = true;
            clsDALEmployeePensionFund clsDALEmployeePensionFund = new clsDALEmployeePensionFund();
            try
            {
                vblnSucceeded = clsDALEmployeePensionFund.SelectByFKPensionFund(vintFK, ref rdtEmployeePensionFund);
            }
            catch (System.Data.SqlClient.SqlException sqlEx)
            {
                vblnSucceeded = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                vblnSucceeded = false;
                throw ex;
            }
            return vblnSucceeded;
        }

        /// <summary>
        /// Selects all records from the tblEmployeePensionFund that match a given fk.
        /// </summary>
        /// <param name="vintFK">The value of the fk to search for.</param>
        /// <param name="rdtEmployeePensionFund">The data table passed to the database layer to read the data into.</param>
        /// <returns>Returns a boolean value indicating success or failure.</returns>
        public bool GetRowsByFKLUPensionSchemeType(int vintFK, ref dstEmployeePensionFund.tblEmployeePensionFundDataTable rdtEmployeePensionFund)
        {
            bool vblnSucceeded = true;
            clsDALEmployeePensionFund clsDALEmployeePensionFund = new clsDALEmployeePensionFund();
            try
            {
                vblnSucceeded = clsDALEmployeePensionFund.SelectByFKLUPensionSchemeType(vintFK, ref rdtEmployeePensionFund);
            }
            catch (System.Data.SqlClient.SqlException sqlEx)
            {
                vblnSucceeded = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                vblnSucceeded = false;
                throw ex;
            }
            return vblnSucceeded;
        }

        /// <summary>
        /// Selects all records from the tblEmployeePensionFund that match a given fk.
        /// </summary>
        /// <param name="vintFK">The value of the fk to search for.</param>
        /// <param name="rdtEmployeePensionFund">The data table passed to the database layer to read the data into.</param>
        /// <returns>Returns a boolean value indicating success or failure.</returns>
        public bool GetRowsByFKAEGroup(int vintFK, ref dstEmployeePensionFund.tblEmployeePensionFundDataTable rdtEmployeePensionFund)
        {
            bool vblnSucceeded = true;
            clsDALEmployeePensionFund clsDALEmployeePensionFund = new clsDALEmployeePensionFund();
            try
            {
                vblnSucceeded = clsDALEmployeePensionFund.SelectByFKAEGroup(vintFK, ref rdtEmployeePensionFund);
            }
            catch (System.Data.SqlClient.SqlException sqlEx)
            {
                vblnSucceeded = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                vblnSucceeded = false;
                throw ex;
            }
            return vblnSucceeded;
        }

        /// <summary>
        /// Selects all records from the tblEmployeePensionFund that match a given fk.
        /// </summary>
        /// <param name="vintFK">The value of the fk to search for.</param>
        /// <param name="rdtEmployeePensionFund">The data table passed to the database layer to read the data into.</param>
        /// <returns>Returns a boolean value indicating success or failure.</returns>
        public bool GetRowsByFKPaymentSource(int vintFK, ref dstEmployeePensionFund.tblEmployeePensionFundDataTable rdtEmployeePensionFund)
        {
            bool vblnSucceeded = true;
            clsDALEmployeePensionFund clsDALEmployeePensionFund = new clsDALEmployeePensionFund();
            try
            {
                vblnSucceeded = clsDALEmployeePensionFund.SelectByFKPaymentSource(vintFK, ref rdtEmployeePensionFund);
            }
            catch (System.Data.SqlClient.SqlException sqlEx)
            {
                vblnSucceeded = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                vblnSucceeded = false;
                throw ex;
            }
            return vblnSucceeded;
        }


        /// <summary>
        /// Performs a delete of all records for the tblEmployeePensionFund for a given fk.
        /// </summary>
        /// <param name="vintFK">The fk value of the rows to be deleted.</param>
        /// <returns>Returns a boolean value indicating success or failure.</returns>
        public bool DeleteRowsByFKEmployee(int vintFK)
        {
            bool vblnSucceeded = true;
            clsDALEmployeePensionFund clsDALEmployeePensionFund = new clsDALEmployeePensionFund();
            try
            {
                vblnSucceeded = clsDALEmployeePensionFund.DeleteByFKEmployee(vintFK);
            }
            catch (System.Data.SqlClient.SqlException sqlEx)
            {
                vblnSucceeded = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                vblnSucceeded = false;
                throw ex;
            }
            return vblnSucceeded;
        }

        /// <summary>
        /// Performs a delete of all records for the tblEmployeePensionFund for a given fk.
        /// </summary>
        /// <param name="vintFK">The fk value of the rows to be deleted.</param>
        /// <returns>Returns a boolean value indicating success or failure.</returns>
        public bool DeleteRowsByFKPensionFund(int vintFK)
        {
            bool vblnSucceeded = true;
            clsDALEmployeePensionFund clsDALEmployeePensionFund = new clsDALEmployeePensionFund();
            try
            {
                vblnSucceeded = clsDALEmployeePensionFund.DeleteByFKPensionFund(vintFK);
            }
            catch (System.Data.SqlClient.SqlException sqlEx)
            {
                vblnSucceeded = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                vblnSucceeded = false;
                throw ex;
            }
            return vblnSucceeded;
        }

        /// <summary>
        /// Performs a delete of all records for the tblEmployeePensionFund for a given fk.
        /// </summary>
        /// <param name="vintFK">The fk value of the rows to be deleted.</param>
        /// <returns>Returns a boolean value indicating success or failure.</returns>
        public bool DeleteRowsByFKLUPensionSchemeType(int vintFK)
        {
            bool vblnSucceeded = true;
            clsDALEmployeePensionFund clsDALEmployeePensionFund = new clsDALEmployeePensionFund();
            try
            {
                vblnSucceeded = clsDALEmployeePensionFund.DeleteByFKLUPensionSchemeType(vintFK);
            }
            catch (System.Data.SqlClient.SqlException sqlEx)
            {
                vblnSucceeded = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                vblnSucceeded = false;
                throw ex;
            }
            return vblnSucceeded;
        }

        /// <summary>
        /// Performs a delete of all records for the tblEmployeePensionFund for a given fk.
        /// </summary>
        /// <param name="vintFK">The fk value of the rows to be deleted.</param>
        /// <returns>Returns a boolean value indicating success or failure.</returns>
        public bool DeleteRowsByFKAEGroup(int vintFK)
        {
            bool vblnSucceeded = true;
            clsDALEmployeePensionFund clsDALEmployeePensionFund = new clsDALEmployeePensionFund();
            try
            {
                vblnSucceeded = clsDALEmployeePensionFund.DeleteByFKAEGroup(vintFK);
            }
            catch (System.Data.SqlClient.SqlException sqlEx)
            {
                vblnSucceeded = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                vblnSucceeded = false;
                throw ex;
            }
            return vblnSucceeded;
        }

        /// <summary>
        /// Performs a delete of all records for the tblEmployeePensionFund for a given fk.
        /// </summary>
        /// <param name="vintFK">The fk value of the rows to be deleted.</param>
        /// <returns>Returns a boolean value indicating success or failure.</returns>
        public bool DeleteRowsByFKPaymentSource(int vintFK)
        {
            bool vblnSucceeded = true;
            clsDALEmployeePensionFund clsDALEmployeePensionFund = new clsDALEmployeePensionFund();
            try
            {
                vblnSucceeded = clsDALEmployeePensionFund.DeleteByFKPaymentSource(vintFK);
            }
            catch (System.Data.SqlClient.SqlException sqlEx)
            {
                vblnSucceeded = false;
                throw sqlEx;
            }
            catch (Exception ex)
            {
                vblnSucceeded = false;
                throw ex;
            }
            return vblnSucceeded;
        }
        #endregion        
    }
}
