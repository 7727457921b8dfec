using System;
using System.Collections.Generic;
using System.Linq;
using System.Data.SqlClient;
using BELNETIX;

namespace CALDATIX
{
    //Reason for authoring:     This class strictly adheres to the three - tier architecture. It contains all methods relating to
    //              business logic and validation for the Company Extension Table. 
    //              This class uses clsCompanyExtensionValidate and gets all data using the clsDALCompanyExtension in the DAL
    /// <summary>
    /// This class contains the business logic and validation methods for the Company Extension Table.
    /// </summary>
    public class clsCompanyExtension
    {
        /// <summary>
        /// This method gets a row from the Company Extension table based on the passed in parameter.
        /// It instantiates a new clsDALCompanyExtension class.
        /// </summary>
        /// <param name="vintPK">Passed in from the presentation layer (in this case the values are most likely from a drop
        /// down list and based on the value in that drop down list thsi value should be the value associated with that row.)</param>
        /// <param name="rdtCompanyExtension">This is the data table that will be returned by this method.</param>
        /// <returns>Returns true if the data was fetched and false if there was a problem getting that data.</returns>
        public bool GetCompanyExtensionRow(int vintPK, ref dstCompanyExtension.tblCompanyExtensionDataTable rdtCompanyExtension)
        {
            //Assume true until proven otherwise
            bool blnFunctionOk = true;

            //Instantiate the DAL so its methods can be used.
            clsDALCompanyExtension clsDAL = new clsDALCompanyExtension();

            // Any exception from the DAL propagates to the caller, so a false return only ever
            // means the DAL itself returned false.
            try
            {
                //This line will call the SelectRow method in the DAL.
                blnFunctionOk = clsDAL.SelectRow(vintPK, ref rdtCompanyExtension);
            }
            catch (SqlException SQLex)
            {
                blnFunctionOk = false;
                throw SQLex;
            }
            catch (Exception Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }

            // The result is true only when SelectRow reported success; an empty result for an
            // unknown key depends on the DAL.
            return blnFunctionOk;

        }



        /// <summary>
        /// This method will return a list of all the rows from the Company Extension table.
        /// It instantiates a new clsDALCompanyExtension class.
        /// </summary>
        /// <param name="rdtCompanyExtension">This is the data table that will be returned by this method.</param>
        /// <returns>Returns true if the data was fetched and false if there was a problem getting that data.</returns>
        public bool GetCompanyExtensionRows(ref dstCompanyExtension.tblCompanyExtensionDataTable rdtCompanyExtension)
        {
            //Assume true until proven otherwise
            bool blnFunctionOk = true;

            //Instantiate the DAL so its methods can be used.
            clsDALCompanyExtension clsDAL = new clsDALCompanyExtension();

            // A failure in the DAL surfaces as an exception, not as a false return.
            try
            {
                //This line will call the SelectRows method in the DAL.
                blnFunctionOk = clsDAL.SelectRows(ref rdtCompanyExtension);
            }
            catch (SqlException SQLex)
            {
                blnFunctionOk = false;
                throw SQLex;
            }
            catch (Exception Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }

            // The result is whatever SelectRows returned.
            return blnFunctionOk;

        }



        /// <summary>
        /// This method will delete a specified row from the Company Extension table.
        /// It instantiates a new clsDALCompanyExtension class.
        /// </summary>
        /// <param name="vintPK">Passed in from the presentation layer (in this case the values are most likely from a drop
        /// down list and based on the value in that drop down list thsi value should be the value associated with that row.)</param>
        /// <returns>Returns true if the deletion was successful and false if there was a problem deleting that row.</returns>
        public bool DeleteCompanyExtensionRow(int vintPK)
        {
            //Assume true until proven otherwise
            bool blnFunctionOk = true;

            //Instantiate the DAL so its methods can be used.
            clsDALCompanyExtension clsDAL = new clsDALCompanyExtension();

            // Exceptions from DeleteRow are rethrown, so the caller must handle them as well as a
            // false return.
            try
            {
                //This line will call the DeleteRow method in the DAL.
                blnFunctionOk = clsDAL.DeleteRow(vintPK);
            }
            catch (SqlException SQLex)
            {
                blnFunctionOk = false;
                throw SQLex;
            }
            catch (Exception Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }

            // Whether a missing key gives true or false is decided by the DAL's DeleteRow.
            return blnFunctionOk;

        }



        /// <summary>
        /// This method will delete all rows from the Company Extension table.
        /// It instantiates a new clsDALCompanyExtension class.
        /// </summary>
        /// <returns>Returns true if the deletion was successful and false if there was a problem deleting the rows.</returns>
        public bool DeleteCompanyExtensionRows()
        {
            //Assume true until proven otherwise
            bool blnFunctionOk = true;

            //Instantiate the DAL so its methods can be used.
            clsDALCompanyExtension clsDAL = new clsDALCompanyExtension();

            // This removes every row in the table, not just one company's rows, so callers should
            // confirm before calling it.
            try
            {
                //This line will call the DeleteRows method in the DAL.
                blnFunctionOk = clsDAL.DeleteRows();
            }
            catch (SqlException SQLex)
            {
                blnFunctionOk = false;
                throw SQLex;
            }
            catch (Exception Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }

            // The result is whatever DeleteRows returned.
            return blnFunctionOk;

        }




        //19/07/2012:     Method InsertRow is part of the standard suite of methods for clsBLLCompanyExtension.
        //        This method inserts a new row in to CompanyExtension.tblCompanyExtension 
        /// <summary>
        /// This method inserts a new row in to CompanyExtension.tblCompanyExtension table.
        /// It instantiates a new clsDALCompanyExtension class and
        /// a new clsCompanyExtensionValidate class.
        /// </summary>
        /// <param name="vdrCompanyExtension">dstCompanyExtension.tblCompanyExtensionRow This variable holds a complete row from the 
        /// tblCompanyExtension table.</param>
        /// <param name="rintPKRowJustInserted">This variable will contain the PK of the row just inserted.</param>
        /// <param name="rlsBLLMessage">This variable will contain a list of validation failures created
        /// by the validation class which is called from this method.</param>
        /// <returns>Always returns a boolean true upon successful execution (false if there is a problem in this method 
        /// that we did not forsee).  The out parameters will contain the row of data just inserted and any validation failures.
        ///  The caller needs to check this value like this:
        /// if (getCompanyExtensions.InsertRow(lvdrCompanyExtension, lintPKRowJustInserted, lstrBLLMessages) == false) {...
        /// </returns>
        public bool InsertRow(dstCompanyExtension.tblCompanyExtensionRow vdrCompanyExtension, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            //Assume all is good unless proven otherwise.
            bool blnFunctionOk = true;

            //Instantiate the DAL so its methods can be used.
            clsDALCompanyExtension clsDAL = new clsDALCompanyExtension();

            //Instantiate the Validation so its methods can be used.
            clsCompanyExtensionValidate clsVal = new clsCompanyExtensionValidate();

            // Validation runs first, and the DAL insert only happens when it passes. On failure
            // nothing is written and rlsBLLMessage holds the reasons.
            try
            {
                //This calls the method in the clsCompanyExtensionValidate.cs file
                if (clsVal.ValidateCompanyExtension(vdrCompanyExtension, ref rlsBLLMessage) == true)
                {

                    //This line calls the InsertRow method from the DAL.
                    blnFunctionOk = clsDAL.InsertRow(vdrCompanyExtension, ref rintPKRowJustInserted);
                }
                else
                {
                    //Validation went bad, so the function will return false.
                    blnFunctionOk = false;
                }
            }
            catch (SqlException SQLex)
            {
                blnFunctionOk = false;
                throw SQLex;
            }
            catch (Exception Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }

            // False means either validation failed or the DAL insert returned false.
            // rintPKRowJustInserted is only set by the DAL, so it keeps its incoming value when
            // validation fails.
            return blnFunctionOk; //Function exits with a true or false
        }




        //21/01/2014:     Overload of method InsertRow (2 new params) that uses existing open connection and transaction to be part of transaction
        //        This method inserts a new row in to CompanyExtension.tblCompanyExtension              
        // 26/11/2012    Method InsertRow is part of the standard suite of methods for clsBLLCompanyExtension.
        /// <summary>
        /// This method inserts a new row in to CompanyExtension.tblCompanyExtension table.
        /// It instantiates a new clsDALCompanyExtension class and
        /// a new clsCompanyExtensionValidate class.
        /// </summary>
        /// <param name="vdrCompanyExtension">dstCompanyExtension.tblCompanyExtensionRow This variable holds a complete row from the 
        /// tblCompanyExtension table.</param>
        /// <param name="rintPKRowJustInserted">This variable will contain the PK of the row just inserted.</param>
        /// <param name="rlsBLLMessage">This variable will contain a list of validation failures created
        /// by the validation class which is called from this method.</param>
        /// <param name="rcnn">Open connection</param>
        /// <param name="rtrn">Transaction</param>
        /// <returns>Always returns a boolean true upon successful execution (false if there is a problem in this method 
        /// that we did not forsee).  The out parameters will contain the row of data just inserted and any validation failures.
        ///  The caller needs to check this value like this:
        /// if (getCompanyExtensions.InsertRow(lvdrCompanyExtension, lintPKRowJustInserted, lstrBLLMessages) == false) {...
        /// </returns>
        public bool InsertRow(dstCompanyExtension.tblCompanyExtensionRow vdrCompanyExtension, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            //Assume all is good unless proven otherwise.
            bool blnFunctionOk = true;

            //Instantiate the DAL so its methods can be used.
            clsDALCompanyExtension clsDAL = new clsDALCompanyExtension();

            //Instantiate the Validation so its methods can be used.
            clsCompanyExtensionValidate clsVal = new clsCompanyExtensionValidate();

            // This overload writes on the caller's connection and transaction. It neither commits
            // nor rolls back, so that choice stays with whoever opened the transaction.
            try
            {
                //This calls the method in the clsCompanyExtensionValidate.cs file
                if (clsVal.ValidateCompanyExtension(vdrCompanyExtension, ref rlsBLLMessage) == true)
                {

                    //This line calls the InsertRow method from the DAL.
                    blnFunctionOk = clsDAL.InsertRow(vdrCompanyExtension, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    //Validation went bad, so the function will return false.
                    blnFunctionOk = false;
                }
            }
            catch (SqlException SQLex)
            {
                blnFunctionOk = false;
                throw SQLex;
            }
            catch (Exception Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }

            // On a false return the transaction is still open, and the caller decides whether to
            // roll it back.
            return blnFunctionOk; //Function exits with a true or false
        }


        // 27/07/2012): Method UpdateRow is part of the standard suite of methods for clsBLLCompanyExtension
        //        This method updates an existing row in CompanyExtension.tblCompanyExtension

        /// <summary>
        /// This method will update an existing row within the tblCompanyExtension table in the database.
        /// It instantiates a new clsDALCompanyExtension class
        /// and a new clsCompanyExtensionValidate class.
        /// </summary>
        /// <param name="vdrCompanyExtension">dstCompanyExtension.tblCompanyExtensionRow This variable holds a complete row from the 
        /// tblCompanyExtension table.</param>
        /// <param name="rlsBLLMessage">This variable will contain a list of validation failures created
        /// by the validation class which is called from this method.</param>
        /// <returns>Always returns a boolean true upon successful execution (false if there is a problem in this method 
        /// that we did not forsee).  Out parameter will contain any validation failures.
        ///  The caller needs to check this value like this:
        /// if (getCompanyExtensions.UpdateRow(lvdrCompanyExtension, lstrBLLMessages) == false) {...
        /// </returns>
        public bool UpdateRow(dstCompanyExtension.tblCompanyExtensionRow vdrCompanyExtension, ref List<clsBLLMessage> rlsBLLMessage)
        {
            //Assume all is good unless proven otherwise.
            bool blnFunctionOk = true;

            //Instantiate the DAL so its methods can be used.
            clsDALCompanyExtension clsDAL = new clsDALCompanyExtension();

            //Instantiate the Validation so its methods can be used.
            clsCompanyExtensionValidate clsVal = new clsCompanyExtensionValidate();

            // The row is validated before the DAL update. A failing row is never written, and the
            // reasons are left in rlsBLLMessage.
            try
            {
                //This calls the method in the clsCompanyExtensionValidate.cs file
                if (clsVal.ValidateCompanyExtension(vdrCompanyExtension, ref rlsBLLMessage) == true)
                {
                    //This line will call the UpdateRow method in the DAL.
                    blnFunctionOk = clsDAL.UpdateRow(vdrCompanyExtension);
                }
                else
                {
                    //Validation went bad, so the function will return false.
                    blnFunctionOk = false;
                }
            }
            catch (SqlException SQLex)
            {
                blnFunctionOk = false;
                throw SQLex;
            }
            catch (Exception Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }

            // False covers both a validation failure and a false return from the DAL UpdateRow.
            return blnFunctionOk;
        }



        // 21/01/2014:      Overload of UpdateRow (2 extra params)for transaction updates
        //        This method updates an existing row in CompanyExtension.tblCompanyExtension
        // 27/07/2012)      Method UpdateRow is part of the standard suite of methods for clsBLLCompanyExtension
        /// <summary>
        /// This method will update an existing row within the tblCompanyExtension table in the database.
        /// It instantiates a new clsDALCompanyExtension class
        /// and a new clsCompanyExtensionValidate class.
        /// </summary>
        /// <param name="vdrCompanyExtension">dstCompanyExtension.tblCompanyExtensionRow This variable holds a complete row from the 
        /// tblCompanyExtension table.</param>
        /// <param name="rlsBLLMessage">This variable will contain a list of validation failures created
        /// by the validation class which is called from this method.</param>
        /// <param name="rcnn">Open connection</param>
        /// <param name="rtrn">Transaction</param>
        /// <returns>Always returns a boolean true upon successful execution (false if there is a problem in this method 
        /// that we did not forsee).  Out parameter will contain any validation failures.
        ///  The caller needs to check this value like this:
        /// if (getCompanyExtensions.UpdateRow(lvdrCompanyExtension, lstrBLLMessages) == false) {...
        /// </returns>
        public bool UpdateRow(dstCompanyExtension.tblCompanyExtensionRow vdrCompanyExtension, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            //Assume all is good unless proven otherwise.
            bool blnFunctionOk = true;

            //Instantiate the DAL so its methods can be used.
            clsDALCompanyExtension clsDAL = new clsDALCompanyExtension();

            //Instantiate the Validation so its methods can be used.
            clsCompanyExtensionValidate clsVal = new clsCompanyExtensionValidate();

            // The update joins the caller's transaction. Nothing here commits or rolls back.
            try
            {
                //This calls the method in the clsCompanyExtensionValidate.cs file
                if (clsVal.ValidateCompanyExtension(vdrCompanyExtension, ref rlsBLLMessage) == true)
                {
                    //This line will call the UpdateRow method in the DAL.
                    blnFunctionOk = clsDAL.UpdateRow(vdrCompanyExtension, ref rcnn, ref rtrn);
                }
                else
                {
                    //Validation went bad, so the function will return false.
                    blnFunctionOk = false;
                }
            }
            catch (SqlException SQLex)
            {
                blnFunctionOk = false;
                throw SQLex;
            }
            catch (Exception Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }

            // On a false return the caller still owns the open transaction and must end it.
            return blnFunctionOk;
        }



        /// <summary>
        /// This method will either update or insert a row, depending on whether vdrCompanyExtension.lngPKCompanyExtension is zero or not.
        /// It instantiates a new clsDALCompanyExtension class which regulates the DB access.
        /// </summary>
        /// <param name="vdrCompanyExtension">This parameter is a data adaptor row which contains CompanyExtension data from the database.</param>
        /// <param name="rintPKRowJustInserted">This variable will contain the PK of the row just inserted.</param>
        /// <param name="rlsBLLMessage">This parameter is not used by this method.</param>
        /// <returns>Always returns a boolean true upon successful execution (false if there is a problem in this method 
        /// that we did not forsee).
        ///  The caller needs to check this value like this:
        /// if (getCompanyExtension.UpdateRow(lvdrCompanyExtension, lstrBLLMessages) == false) {...
        /// </returns>
        public bool SaveRow(dstCompanyExtension.tblCompanyExtensionRow vdrCompanyExtension, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            //Assume all is good unless proven otherwise.
            bool blnFunctionOk = true;

            //Instantiate the DAL so its methods can be used.
            clsDALCompanyExtension clsDAL = new clsDALCompanyExtension();

            // Unlike InsertRow and UpdateRow, SaveRow calls the DAL directly with no validation,
            // and rlsBLLMessage is left untouched.
            try
            {
                // A PK above zero means update. Zero or any negative value means insert, so a new
                // row only needs its PK left at zero or below.
                if (vdrCompanyExtension.lngPKCompanyExtension > 0) //If the PK is greater than 0 it means its not a new record so update
                {
                    //This line calls the UpdateRow method in the DAL.
                    blnFunctionOk = clsDAL.UpdateRow(vdrCompanyExtension);
                }
                else
                {
                    //This line calls the InsertRow method in the DAL.
                    blnFunctionOk = clsDAL.InsertRow(vdrCompanyExtension, ref rintPKRowJustInserted);

                }
            }
            catch (SqlException SQLex)
            {
                blnFunctionOk = false;
                throw SQLex;
            }
            catch (Exception Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }

            return blnFunctionOk;
        }

        // 21/01/2014:      Overload of SaveRow (2 extra params)for transaction updates
        //          This method will either update or insert a row, depending on whether vdrCompanyExtension.lngPKCompanyExtension is zero or not.
        // (27/07/2012)      Method saveRow is part of the standard suite of methods for clsBLLCompanyExtension
        /// <summary>
        /// This method will either update or insert a row, depending on whether vdrCompanyExtension.lngPKCompanyExtension is zero or not.
        /// It instantiates a new clsDALCompanyExtension class which regulates the DB access.
        /// </summary>
        /// <param name="vdrCompanyExtension">This parameter is a data adaptor row which contains CompanyExtension data from the database.</param>
        /// <param name="rintPKRowJustInserted">This variable will contain the PK of the row just inserted.</param>
        /// <param name="rlsBLLMessage">This parameter is not used by this method.</param>
        /// <param name="rcnn">Open connection</param>
        /// <param name="rtrn">Transaction</param>
        /// <returns>Always returns a boolean true upon successful execution (false if there is a problem in this method 
        /// that we did not forsee).
        ///  The caller needs to check this value like this:
        /// if (getCompanyExtension.UpdateRow(lvdrCompanyExtension, lstrBLLMessages) == false) {...
        /// </returns>
        public bool SaveRow(dstCompanyExtension.tblCompanyExtensionRow vdrCompanyExtension, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            //Assume all is good unless proven otherwise.
            bool blnFunctionOk = true;

            //Instantiate the DAL so its methods can be used.
            clsDALCompanyExtension clsDAL = new clsDALCompanyExtension();

            // This overload has the same insert-or-update rule and also skips validation. It runs
            // on the caller's connection and transaction without ending them.
            try
            {
                // A PK above zero means update. Zero or negative means insert within the caller's
                // transaction.
                if (vdrCompanyExtension.lngPKCompanyExtension > 0) //If the PK is greater than 0 it means its not a new record so update
                {
                    //This line calls the UpdateRow method in the DAL.
                    blnFunctionOk = clsDAL.UpdateRow(vdrCompanyExtension, ref rcnn, ref rtrn);
                }
                else
                {
                    //This line calls the InsertRow method in the DAL.
                    blnFunctionOk = clsDAL.InsertRow(vdrCompanyExtension, ref rintPKRowJustInserted, ref rcnn, ref rtrn);

                }
            }
            catch (SqlException SQLex)
            {
                blnFunctionOk = false;
                throw SQLex;
            }
            catch (Exception Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }

            return blnFunctionOk;
        }

        // (27/11/2012)     Method GetRowsByFKCompany selects rows from the dstCompanyExtension.tblCompanyExtension based
        // on FK in the dataset of type dstCompanyExtension.tblCompanyExtension
        /// <summary>
        /// This method returns a set of rows from the tblCompanyExtension table depending on what is passed in for FKCompany.
        /// It instantiates a new clsDALCompanyExtension class which
        /// has all the methods for database access for CompanyExtension.
        /// </summary>
        /// <param name="vintFK">This value is passed in for FKCompany and any rows that have that value for FKCompany 
        /// are returned in rdtCompanyExtension.</param>
        /// <param name="rdtCompanyExtension">This is the data table that will be returned by this method.</param>
        /// <returns>Returns true if the data was fetched and false if there was a problem getting that data.
        /// The function checking is the defence against bad data from the DAL.</returns>
        public bool GetRowsByFKCompany(int vintFK, ref dstCompanyExtension.tblCompanyExtensionDataTable rdtCompanyExtension)
        {

            //Assume all is well until proven otherwise.
            bool blnFunctionOk = true;

            //Instantiate the DAL so its methods can be used.
            clsDALCompanyExtension clsDAL = new clsDALCompanyExtension();

            // Rows are matched on lngFKCompany. Exceptions from the DAL propagate to the caller.
            try
            {
                //This line will call the SelectByFKCompany method in the DAL.
                blnFunctionOk = clsDAL.SelectByFKCompany(vintFK, ref rdtCompanyExtension);
            }
            catch (SqlException SQLex)
            {
                blnFunctionOk = false;
                throw SQLex;
            }
            catch (Exception Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }

            return blnFunctionOk;
        }




        // 27/11/2012)  Method DeleteRowsByFKCompany deletes rows from the dstCompanyExtension.tblCompanyExtension based on FK in the dataset of type dstCompanyExtension.tblCompanyExtension
        /// <summary>
        /// This method will delete all rows from CompanyExtension.tblCompanyExtension where the 
        /// FK in the lngFKCompany column
        /// is equal to the value of the parameter being passed in.
        /// It instantiates a new clsDALCompanyExtension class.
        /// </summary>
        /// <param name="vintFK">This value is used to delete the corresponding rows in the tblCompanyExtension table of CompanyExtension.</param>
        /// <returns>Returns true if the deletion was successful and false if there was a problem.</returns>
        public bool DeleteRowsByFKCompany(int vintFK)
        {
            //Assume true until proven otherwise
            bool blnFunctionOk = true;

            //Instantiate the DAL so its methods can be used.
            clsDALCompanyExtension clsDAL = new clsDALCompanyExtension();

            // Every row for the given company is removed. The result is whatever DeleteByFKCompany
            // returned.
            try
            {
                //This line will call the DeleteByFKCompany method in the DAL.
                blnFunctionOk = clsDAL.DeleteByFKCompany(vintFK);
            }
            catch (SqlException SQLex)
            {
                blnFunctionOk = false;
                throw SQLex;
            }
            catch (Exception Ex)
            {
                blnFunctionOk = false;
                throw Ex;
            }

            return blnFunctionOk;
        }

        //24/05/12 Functionality specific to CompanyExtension and Company below this line
        //Reason for authoring:     This method strictly adheres to the three - tier architecture. It contains a specific method for + 
        //              inserting a new company extension row. THIS IS FOR NEW COMPANIES ONLY AND CAN ONLY 
        //              BE CALLED FROM clsBLLCompany when a new company is being created.

        /// <summary>
        /// This method will take in a company PK, create a new instance of CompanyExtension.tblCompanyExtension and populate it with default 
        /// settings for the instance and insert that row into the database. THIS IS FOR NEW
        /// COMPANIES ONLY.
        /// </summary>
        /// <param name="vintPKCompany">The primary key of the newly created company.</param>
        /// <param name="rlsBLLMessage">This variable will contain a list of validation failures created
        /// by the validation class which is called from this method.</param>
        /// <param name="rcnn">Open connection</param>
        /// <param name="rtrnCompany">Transaction that was started in Company</param>
        /// <returns>Always returns a boolean true upon successful execution (false if there is a problem in this method 
        /// that we did not foresee).
        /// The caller needs to check this value like this:
        /// if (getCompanyExtensionBLL.CreateCompanyExtensionDefaultRow(123) == false) {...
        /// </returns>
        public bool CreateCompanyExtensionDefaultRow(int vintPKCompany, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrnCompany) //Prefix all passed in parameters with the letter v
        {
            //Assume true until proven otherwise
            bool blnFunctionOk = true;

            //Instantiate the BLL so its methods can be used.
            clsCompanyExtension clsBLL = new clsCompanyExtension();

            //Get a new data table this time we have to call the Add method to add it to the data set 
            dstCompanyExtension.tblCompanyExtensionDataTable dtblCompanyExtension = new dstCompanyExtension.tblCompanyExtensionDataTable();

            //Get a new row
            dstCompanyExtension.tblCompanyExtensionRow drowCompanyExtension;

            //This variable will store the PK of the newly created row.
            int lintPKRowJustInserted = 0;

            //Try - Catch block to catch any erros that the DAL sends with a throw
            try
            {
                //Create new row of data
                drowCompanyExtension = (dstCompanyExtension.tblCompanyExtensionRow)dtblCompanyExtension.NewRow();

                //Populate the fields of the new row
                drowCompanyExtension.lngFKCompany = vintPKCompany;
                // Starts at 0 for a new company. The other columns keep whatever defaults NewRow
                // gives them.
                drowCompanyExtension.lngCostings = 0; //1 indicates to hide costings

                //Set AE options; toggle to override 13/08/2013
                drowCompanyExtension.blnShowRetainedHolidayPay = false;
                // The row is not added to dtblCompanyExtension. It only serves as the value passed
                // to InsertRow.
                drowCompanyExtension.blnBACSListDates = false;

                //Call the InsertRow method from the BLL and return that value to the caller.
                //The InsertRow BLL method will contain a call to the DAL clsDALCompanyExtension which inserts the row
                //into the Company.CompanyExtension table.
                blnFunctionOk = clsBLL.InsertRow(drowCompanyExtension, ref lintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrnCompany);


            }

            //Error Handling
            catch (SqlException)
            {
                // The bare throw rethrows the original exception, so the caller's transaction
                // handler sees the first error.
                blnFunctionOk = false;
                throw;
            }
            catch (Exception)
            {
                blnFunctionOk = false;
                throw;
            }

            // False here comes from InsertRow's validation or the DAL. The shared transaction is
            // then left for the company-creation code to roll back.
            return blnFunctionOk; //Always return the function status
        }



    }//Ends class
}
