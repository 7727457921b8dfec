using System;
using System.Collections.Generic;
using System.Linq;

namespace CALDATIX
{
    /// <summary>
    /// Business wrapper over the pay-period-week data layer. It creates no state between calls, and
    /// the transactional overloads leave commit and rollback to the caller.
    /// </summary>
    public class clsPeriodWeek
    {
        #region ADOAction Methods

        /// <summary>
        /// This method will return a list of all row from the PeriodWeek table for a specific year
        /// </summary>
        /// <returns>True if succeded false otherwise</returns>
        public bool GetPeriodWeeksForTaxYear(ref BELNETIX.dstPeriodWeek.tblPeriodWeekDataTable rdtPeriodWeek, int lngFKLUTaxYear)
        {
            bool blnRetVal = true;

            BELNETIX.clsDALPeriodWeek objClsDALPeriodWeek = new BELNETIX.clsDALPeriodWeek();
            try
            {
                // The tax-year key comes second here but first in the data-layer call. A period
                // week belongs to one tax year through lngFKLUTaxYear.
                blnRetVal = objClsDALPeriodWeek.SelectByFKLUTaxYear(lngFKLUTaxYear, ref rdtPeriodWeek);
            }
            catch (System.Data.SqlClient.SqlException)
            {
                blnRetVal = false;
                // The bare throw rethrows the original exception with its stack trace intact.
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
        /// This method will return a specific row from the PeriodWeek database
        /// </summary>
        /// <param name="vintPK">
        /// The primary key for the PeriodWeek to be returned
        /// </param>
        /// <returns>True if succeded false otherwise</returns>
        public bool GetPeriodWeekRow(int vintPK, ref BELNETIX.dstPeriodWeek.tblPeriodWeekDataTable rdtPeriodWeek)
        {
            bool blnRetVal = true;

            BELNETIX.clsDALPeriodWeek objClsDALPeriodWeek = new BELNETIX.clsDALPeriodWeek();
            try
            {
                blnRetVal = objClsDALPeriodWeek.SelectRow(vintPK, ref rdtPeriodWeek);
            }
            catch (System.Data.SqlClient.SqlException SqlDBExcep)
            {
                blnRetVal = false;
                throw SqlDBExcep;
            }
            catch (Exception exp)
            {
                blnRetVal = false;
                throw exp;
            }
            return blnRetVal;
        }

        /// <summary>
        /// This method will return a list of all row from the PeriodWeek table
        /// </summary>
        /// <returns>True if succeded false otherwise</returns>
        public bool GetPeriodWeekRows(ref BELNETIX.dstPeriodWeek.tblPeriodWeekDataTable rdtPeriodWeek)
        {
            bool blnRetVal = true;

            BELNETIX.clsDALPeriodWeek objClsDALPeriodWeek = new BELNETIX.clsDALPeriodWeek();
            try
            {
                // Returns every period week across all tax years.
                blnRetVal = objClsDALPeriodWeek.SelectRows(ref rdtPeriodWeek);
            }
            catch (System.Data.SqlClient.SqlException SqlDBExcep)
            {
                blnRetVal = false;
                throw SqlDBExcep;
            }
            catch (Exception exp)
            {
                blnRetVal = false;
                throw exp;
            }
            return blnRetVal;
        }

        /// <summary>
        /// This method will delete a given row from the PeriodWeek
        /// </summary>
        /// <param name="vintPK">The primary key of the row to be deleted</param>
        /// <returns>True if succeded false otherwise</returns>
        public bool DeletePeriodWeekRow(int vintPK)
        {
            bool blnRetVal = true;

            BELNETIX.clsDALPeriodWeek objClsDALPeriodWeek = new BELNETIX.clsDALPeriodWeek();
            try
            {
                // A false result from the data layer is passed through, and no exception is raised
                // for a missing row.
                blnRetVal = objClsDALPeriodWeek.DeleteRow(vintPK);

            }
            catch (System.Data.SqlClient.SqlException SqlDBExcep)
            {
                blnRetVal = false;
                throw SqlDBExcep;
            }
            catch (Exception exp)
            {
                blnRetVal = false;
                throw exp;
            }
            return blnRetVal;
        }

        /// <summary>
        /// This method will delete all row from the PeriodWeek
        /// </summary>
        /// <returns>True if succeded false otherwise</returns>
        public bool DeletePeriodWeekRows()
        {
            bool blnRetVal = true;

            BELNETIX.clsDALPeriodWeek objClsDALPeriodWeek = new BELNETIX.clsDALPeriodWeek();
            try
            {
                // Removes every period week for every tax year, with no filter.
                blnRetVal = objClsDALPeriodWeek.DeleteRows();
            }
            catch (System.Data.SqlClient.SqlException SqlDBExcep)
            {
                blnRetVal = false;
                throw SqlDBExcep;
            }
            catch (Exception exp)
            {
                blnRetVal = false;
                throw exp;
            }
            return blnRetVal;
        }

        /// <summary>
        /// This method will insert a new row in the PeriodWeek table
        /// </summary>
        /// <param name="dalPeriodWeek">The new PeriodWeek to insert</param>
        /// <param name="intPKRowJustInserted">
        /// Primary key of the row just inserted. This will also be populated in the datarow
        /// </param>
        /// <param name="rlsBLLMessage">
        /// A list of the errors returned from the validation method
        /// </param>
        /// <returns>True if succeded false otherwise</returns>
        public bool InsertRow(
            BELNETIX.dstPeriodWeek.tblPeriodWeekRow vdrPeriodWeek, 
            ref int rintPKRowJustInserted, 
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetVal = true;

            BELNETIX.clsDALPeriodWeek objClsDALPeriodWeek = new BELNETIX.clsDALPeriodWeek();
            clsPeriodWeekValidate objClsPeriodWeekValidate = new clsPeriodWeekValidate();

            try
            {
                // Validation runs first. When it fails, nothing is inserted and the messages are
                // added to rlsBLLMessage.
                if (objClsPeriodWeekValidate.ValidatePeriodWeek(vdrPeriodWeek,
                                                                ref rlsBLLMessage))
                {
                    // The new key is returned through rintPKRowJustInserted only when validation
                    // passes.
                    blnRetVal = objClsDALPeriodWeek.InsertRow(vdrPeriodWeek, ref rintPKRowJustInserted);
                }
                else
                {
                    blnRetVal = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SqlDBExcep)
            {
                blnRetVal = false;
                throw SqlDBExcep;
            }
            catch (Exception exp)
            {
                blnRetVal = false;
                throw exp;
            }
            return blnRetVal;
        }

        /// <summary>
        /// This method will insert a new row in the PeriodWeek table within a transaction
        /// </summary>
        /// <param name="dalPeriodWeek">The new PeriodWeek to insert</param>
        /// <param name="intPKRowJustInserted">
        /// Primary key of the row just inserted. This will also be populated in the datarow
        /// </param>
        /// <param name="rlsBLLMessage">
        /// A list of the errors returned from the validation method
        /// </param>
        /// <param name="rcnn">The transaction connection</param>
        /// <param name="rtrn">The transaction</param>
        /// <returns>True if succeded false otherwise</returns>
        public bool InsertRow(
            BELNETIX.dstPeriodWeek.tblPeriodWeekRow vdrPeriodWeek, 
            ref int rintPKRowJustInserted, 
            ref List<clsBLLMessage> rlsBLLMessage, 
            ref System.Data.SqlClient.SqlConnection rcnn, 
            ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnRetVal = true;

            BELNETIX.clsDALPeriodWeek objClsDALPeriodWeek = new BELNETIX.clsDALPeriodWeek();
            clsPeriodWeekValidate objClsPeriodWeekValidate = new clsPeriodWeekValidate();

            try
            {
                // The write joins the caller's transaction. A false return leaves the transaction
                // open for the caller to roll back or commit.
                if (objClsPeriodWeekValidate.ValidatePeriodWeek(vdrPeriodWeek, ref rlsBLLMessage))
                {
                    blnRetVal = objClsDALPeriodWeek.InsertRow(vdrPeriodWeek, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRetVal = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SqlDBExcep)
            {
                blnRetVal = false;
                throw SqlDBExcep;
            }
            catch (Exception exp)
            {
                blnRetVal = false;
                throw exp;
            }
            return blnRetVal;
        }

        /// <summary>
        /// This method will update an exisitng row in the PeriodWeek table
        /// </summary>
        /// <param name="dalPeriodWeek">The PeriodWeek row to be updated</param>
        /// <param name="rlsBLLMessage">
        /// A list of the errors returned from the validation method
        /// </param>
        /// <returns>True if succeded false otherwise</returns>
        public bool UpdateRow(
            BELNETIX.dstPeriodWeek.tblPeriodWeekRow vdrPeriodWeek, 
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetVal = true;

            BELNETIX.clsDALPeriodWeek objClsDALPeriodWeek = new BELNETIX.clsDALPeriodWeek();
            clsPeriodWeekValidate objClsPeriodWeekValidate = new clsPeriodWeekValidate();

            try
            {
                // Updates are held to the same validation as inserts.
                if (objClsPeriodWeekValidate.ValidatePeriodWeek(vdrPeriodWeek,
                                                                ref rlsBLLMessage))
                {
                    blnRetVal = objClsDALPeriodWeek.UpdateRow(vdrPeriodWeek);
                }
                else
                {
                    blnRetVal = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SqlDBExcep)
            {
                blnRetVal = false;
                throw SqlDBExcep;
            }
            catch (Exception exp)
            {
                blnRetVal = false;
                throw exp;
            }
            return blnRetVal;
        }

        /// <summary>
        /// This method will update an exisitng row in the PeriodWeek table within a transaction
        /// </summary>
        /// <param name="dalPeriodWeek">The PeriodWeek row to be updated</param>
        /// <param name="rlsBLLMessage">
        /// A list of the errors returned from the validation method
        /// </param>
        /// <param name="rcnn">The transaction connection</param>
        /// <param name="rtrn">The transaction</param>
        /// <returns>True if succeded false otherwise</returns>
        public bool UpdateRow(
            BELNETIX.dstPeriodWeek.tblPeriodWeekRow vdrPeriodWeek, 
            ref List<clsBLLMessage> rlsBLLMessage, 
            ref System.Data.SqlClient.SqlConnection rcnn, 
            ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnRetVal = true;

            BELNETIX.clsDALPeriodWeek objClsDALPeriodWeek = new BELNETIX.clsDALPeriodWeek();
            clsPeriodWeekValidate objClsPeriodWeekValidate = new clsPeriodWeekValidate();

            try
            {
                // The connection and transaction come from the caller, and this method neither
                // commits nor rolls back.
                if (objClsPeriodWeekValidate.ValidatePeriodWeek(vdrPeriodWeek,
                                                                ref rlsBLLMessage))
                {
                    blnRetVal = objClsDALPeriodWeek.UpdateRow(vdrPeriodWeek, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRetVal = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SqlDBExcep)
            {
                blnRetVal = false;
                throw SqlDBExcep;
            }
            catch (Exception exp)
            {
                blnRetVal = false;
                throw exp;
            }
            return blnRetVal;
        }

        /// <summary>
        /// This method will insert or update a row in the PeriodWeek table
        /// </summary>
        /// <param name="dalPeriodWeek">The PeriodWeek row to be updated or inserted</param>
        /// <param name="rlsBLLMessage">
        /// A list of the errors returned from the validation method
        /// </param>
        /// <param name="intPKRowJustInserted">
        /// Primary key of the row just inserted. This will also be populated in the datarow
        /// </param>
        /// <returns>True if succeded false otherwise</returns>
        public bool SaveRow(
            BELNETIX.dstPeriodWeek.tblPeriodWeekRow vdrPeriodWeek, 
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetVal = true;

            BELNETIX.clsDALPeriodWeek objClsDALPeriodWeek = new BELNETIX.clsDALPeriodWeek();
            clsPeriodWeekValidate objClsPeriodWeekValidate = new clsPeriodWeekValidate();
            try
            {
                // A key greater than zero means update, and zero or a negative key means insert.
                // Validation runs first on both paths, and its messages are added to rlsBLLMessage.
                if (!objClsPeriodWeekValidate.ValidatePeriodWeek(vdrPeriodWeek, ref rlsBLLMessage))
                {
                    blnRetVal = false;
                }
                else if (vdrPeriodWeek.lngPKPeriodWeek > 0)
                {
                    //Update
                    blnRetVal = objClsDALPeriodWeek.UpdateRow(vdrPeriodWeek);
                }
                else
                {
                    //Insert
                    blnRetVal = objClsDALPeriodWeek.InsertRow(
                                            vdrPeriodWeek,
                                            ref rintPKRowJustInserted);
                }
            }
            catch (System.Data.SqlClient.SqlException SqlDBExcep)
            {
                blnRetVal = false;
                throw SqlDBExcep;
            }
            catch (Exception exp)
            {
                blnRetVal = false;
                throw exp;
            }
            return blnRetVal;
        }

        /// <summary>
        /// This method will insert or update a row in the PeriodWeek table within a transaction
        /// </summary>
        /// <param name="dalPeriodWeek">The PeriodWeek row to be updated or inserted</param>
        /// <param name="intPKRowJustInserted">
        /// Primary key of the row just inserted. This will also be populated in the datarow
        /// </param>
        /// <param name="rlsBLLMessage">
        /// A list of the errors returned from the validation method
        /// </param>
        /// <param name="rcnn">The transaction connection</param>
        /// <param name="rtrn">The transaction</param>
        /// <returns>True if succeded false otherwise</returns>
        public bool SaveRow(
            BELNETIX.dstPeriodWeek.tblPeriodWeekRow vdrPeriodWeek,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref System.Data.SqlClient.SqlConnection rcnn,
            ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnRetVal = true;

            BELNETIX.clsDALPeriodWeek objClsDALPeriodWeek = new BELNETIX.clsDALPeriodWeek();
            clsPeriodWeekValidate objClsPeriodWeekValidate = new clsPeriodWeekValidate();
            try
            {
                // This uses the same key rule as the plain SaveRow. The write goes through the
                // caller's connection and transaction.
                if (!objClsPeriodWeekValidate.ValidatePeriodWeek(vdrPeriodWeek, ref rlsBLLMessage))
                {
                    blnRetVal = false;
                }
                else if (vdrPeriodWeek.lngPKPeriodWeek > 0)
                {
                    //Update
                    blnRetVal = objClsDALPeriodWeek.UpdateRow(vdrPeriodWeek, ref rcnn, ref rtrn);
                }
                else
                {
                    //Insert
                    blnRetVal = objClsDALPeriodWeek.InsertRow(
                                            vdrPeriodWeek,
                                            ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (System.Data.SqlClient.SqlException SqlDBExcep)
            {
                blnRetVal = false;
                throw SqlDBExcep;
            }
            catch (Exception exp)
            {
                blnRetVal = false;
                throw exp;
            }
            return blnRetVal;
        }

        /// <summary>
        /// This method will return a list of all row from the PeriodWeek table for a given 
        /// FK to lookup table
        /// </summary>
        /// <param name="vintFK">FK</param>
        /// <returns>True if succeded false otherwise</returns>
        public bool GetRowsByFKLUTaxYear(int vintFK, ref BELNETIX.dstPeriodWeek.tblPeriodWeekDataTable rdtPeriodWeek)
        {
            bool blnRetVal = true;

            BELNETIX.clsDALPeriodWeek objClsDALPeriodWeek = new BELNETIX.clsDALPeriodWeek();
            try
            {
                // Same query as GetPeriodWeeksForTaxYear, with the arguments in the opposite
                // order.
                blnRetVal = objClsDALPeriodWeek.SelectByFKLUTaxYear(vintFK, ref rdtPeriodWeek);
            }
            catch (System.Data.SqlClient.SqlException SqlDBExcep)
            {
                blnRetVal = false;
                throw SqlDBExcep;
            }
            catch (Exception exp)
            {
                blnRetVal = false;
                throw exp;
            }
            return blnRetVal;
        }
        


        /// <summary>
        /// This method will delete all row from the PeriodWeek for a given 
        /// FK to lookup table
        /// </summary>
        /// <param name="vintFK">FK</param>
        /// <returns>True if succeded false otherwise</returns>
        public bool DeleteRowsByFKLUTaxYear(int vintFK)
        {
            bool blnRetVal = true;

            BELNETIX.clsDALPeriodWeek objClsDALPeriodWeek = new BELNETIX.clsDALPeriodWeek();
            try
            {
                // Deletes every period week of the given tax year in one data-layer call. A key
                // with no weeks is passed to the data layer without any check here.
                blnRetVal = objClsDALPeriodWeek.DeleteByFKLUTaxYear(vintFK);
            }
            catch (System.Data.SqlClient.SqlException SqlDBExcep)
            {
                blnRetVal = false;
                throw SqlDBExcep;
            }
            catch (Exception exp)
            {
                blnRetVal = false;
                throw exp;
            }
            return blnRetVal;
        }

        #endregion
    }
}
