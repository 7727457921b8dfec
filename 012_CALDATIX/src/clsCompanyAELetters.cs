using System;
using System.Collections.Generic;
using System.Linq;
using BELNETIX;
using System.Data.SqlClient;

namespace CALDATIX
{
    //Reason for authoring:     This class strictly adheres to the three - tier architecture. It contains all methods relating to
    //              business logic and validation for the CompanyAELetters Table. 
    //              This class uses clsCompanyAELettersValidate and gets all data using the clsDALCompanyAELetters in the DAL
    /// <summary>
    /// This class contains the business logic and validation methods for the CompanyAELetters Table.
    /// </summary>
    public class clsCompanyAELetters
    { 
        /// <summary>
        /// This method gets a row from the CompanyAELetters table based on the passed in parameter.
        /// It instantiates a new clsDALCompanyAELetters class.
        /// </summary>
        /// <param name="vintPK">Passed in from the presentation layer (in this case the values are most likely from a drop
        /// down list and based on the value in that drop down list thsi value should be the value associated with that row.)</param>
        /// <param name="rdtCompanyAELetters">This is the data table that will be returned by this method.</param>
        /// <returns>Returns true if the data was fetched and false if there was a problem getting that data.</returns>
        public bool GetCompanyAELettersRow(int vintPK, ref dstCompanyAELetters.tblCompanyAELettersDataTable rdtCompanyAELetters)
        {
            //Assume true until proven otherwise
            bool blnFunctionOk = true;

            //Instantiate the DAL so its methods can be used.
            clsDALCompanyAELetters clsDAL = new clsDALCompanyAELetters();

            // Any exception from the DAL propagates, so a false return only reflects SelectRow's
            // own result.
            try
            {
                //This line will call the SelectRow method in the DAL.
                blnFunctionOk = clsDAL.SelectRow(vintPK, ref rdtCompanyAELetters);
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

            // The result is whatever SelectRow returned.
            return blnFunctionOk;

        }



        /// <summary>
        /// This method will return a list of all the rows from the CompanyAELetters table.
        /// It instantiates a new clsDALCompanyAELetters class.
        /// </summary>
        /// <param name="rdtCompanyAELetters">This is the data table that will be returned by this method.</param>
        /// <returns>Returns true if the data was fetched and false if there was a problem getting that data.</returns>
        public bool GetCompanyAELettersRows(ref dstCompanyAELetters.tblCompanyAELettersDataTable rdtCompanyAELetters)
        {
            //Assume true until proven otherwise
            bool blnFunctionOk = true;

            //Instantiate the DAL so its methods can be used.
            clsDALCompanyAELetters clsDAL = new clsDALCompanyAELetters();

            // Reads every CompanyAELetters row. Failures surface as exceptions.
            try
            {
                //This line will call the SelectRows method in the DAL.
                blnFunctionOk = clsDAL.SelectRows(ref rdtCompanyAELetters);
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
        /// This method will delete a specified row from the CompanyAELetters table.
        /// It instantiates a new clsDALCompanyAELetters class.
        /// </summary>
        /// <param name="vintPK">Passed in from the presentation layer (in this case the values are most likely from a drop
        /// down list and based on the value in that drop down list thsi value should be the value associated with that row.)</param>
        /// <returns>Returns true if the deletion was successful and false if there was a problem deleting that row.</returns>
        public bool DeleteCompanyAELettersRow(int vintPK)
        {
            //Assume true until proven otherwise
            bool blnFunctionOk = true;

            //Instantiate the DAL so its methods can be used.
            clsDALCompanyAELetters clsDAL = new clsDALCompanyAELetters();

            // Exceptions from DeleteRow are rethrown to the caller.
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

            // Whether a missing key gives true or false is decided by the DAL.
            return blnFunctionOk;

        }



        /// <summary>
        /// This method will delete all rows from the CompanyAELetters table.
        /// It instantiates a new clsDALCompanyAELetters class.
        /// </summary>
        /// <returns>Returns true if the deletion was successful and false if there was a problem deleting the rows.</returns>
        public bool DeleteCompanyAELettersRows()
        {
            //Assume true until proven otherwise
            bool blnFunctionOk = true;

            //Instantiate the DAL so its methods can be used.
            clsDALCompanyAELetters clsDAL = new clsDALCompanyAELetters();

            // This removes every row in the table regardless of company.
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




        //30/08/2013:     Method Insert is part of the standard suite of methods for clsBLLCompanyAELetters.
        //        This method inserts a new row in to CompanyAELetters.tblCompanyAELetters 
        /// <summary>
        /// This method inserts a new row in to CompanyAELetters.tblCompanyAELetters table.
        /// It instantiates a new clsDALCompanyAELetters class and
        /// a new clsCompanyAELettersValidate class.
        /// </summary>
        /// <param name="vdrCompanyAELetters">dstCompanyAELetters.tblCompanyAELettersRow This variable holds a complete row from the 
        /// tblCompanyAELetters table.</param>
        /// <param name="rintPKRowJustInserted">This variable will contain the PK of the row just inserted.</param>
        /// <param name="rlsBLLMessage">This variable will contain a list of validation failures created
        /// by the validation class which is called from this method.</param>
        /// <returns>Always returns a boolean true upon successful execution (false if there is a problem in this method 
        /// that we did not forsee).  The out parameters will contain the row of data just inserted and any validation failures.
        ///  The caller needs to check this value like this:
        /// if (getCompanyAELetterss.InsertRow(lvdrCompanyAELetters, lintPKRowJustInserted, lstrBLLMessages) == false) {...
        /// </returns>
        public bool InsertRow(dstCompanyAELetters.tblCompanyAELettersRow vdrCompanyAELetters, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            //Assume all is good unless proven otherwise.
            bool blnFunctionOk = true;

            //Instantiate the DAL so its methods can be used.
            clsDALCompanyAELetters clsDAL = new clsDALCompanyAELetters();

            //Instantiate the Validation so its methods can be used.
            clsCompanyAELettersValidate clsVal = new clsCompanyAELettersValidate();

            // The row is validated first, and the DAL insert only runs when it passes. The reasons
            // for a failure are left in rlsBLLMessage.
            try
            {
                //This calls the method in the clsCompanyAELettersValidate.cs file
                if (clsVal.ValidateCompanyAELetters(vdrCompanyAELetters, ref rlsBLLMessage) == true)
                {

                    //This line calls the InsertRow method from the DAL.
                    blnFunctionOk = clsDAL.InsertRow(vdrCompanyAELetters, ref rintPKRowJustInserted);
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

            // rintPKRowJustInserted keeps its incoming value when validation fails, because only
            // the DAL sets it.
            return blnFunctionOk; //Function exits with a true or false
        }



        //15/10/2013:     Overload of method InsertRow (2 new params) that uses existing open connection and transaction to be part of transaction
        //        This method inserts a new row in to CompanyAELetters.tblCompanyAELetters              
        //30/08/2013        Method InsertRow is part of the standard suite of methods for clsBLLCompanyAELetters.
        /// <summary>
        /// This method inserts a new row in to CompanyAELetters.tblCompanyAELetters table.
        /// It instantiates a new clsDALCompanyAELetters class and
        /// a new clsCompanyAELettersValidate class.
        /// </summary>
        /// <param name="vdrCompanyAELetters">dstCompanyAELetters.tblCompanyAELettersRow This variable holds a complete row from the 
        /// tblCompanyAELetters table.</param>
        /// <param name="rintPKRowJustInserted">This variable will contain the PK of the row just inserted.</param>
        /// <param name="rlsBLLMessage">This variable will contain a list of validation failures created
        /// by the validation class which is called from this method.</param>
        /// <param name="rcnn">Open connection</param>
        /// <param name="rtrn">Transaction</param>
        /// <returns>Always returns a boolean true upon successful execution (false if there is a problem in this method 
        /// that we did not forsee).  The out parameters will contain the row of data just inserted and any validation failures.
        ///  The caller needs to check this value like this:
        /// if (getCompanyAELetterss.InsertRow(lvdrCompanyAELetters, lintPKRowJustInserted, lstrBLLMessages) == false) {...
        /// </returns>
        public bool InsertRow(dstCompanyAELetters.tblCompanyAELettersRow vdrCompanyAELetters, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            //Assume all is good unless proven otherwise.
            bool blnFunctionOk = true;

            //Instantiate the DAL so its methods can be used.
            clsDALCompanyAELetters clsDAL = new clsDALCompanyAELetters();

            //Instantiate the Validation so its methods can be used.
            clsCompanyAELettersValidate clsVal = new clsCompanyAELettersValidate();

            // The insert joins the caller's connection and transaction. Committing or rolling back
            // stays with the caller.
            try
            {
                //This calls the method in the clsCompanyAELettersValidate.cs file
                if (clsVal.ValidateCompanyAELetters(vdrCompanyAELetters, ref rlsBLLMessage) == true)
                {

                    //This line calls the InsertRow method from the DAL.
                    blnFunctionOk = clsDAL.InsertRow(vdrCompanyAELetters, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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

            // On false the transaction is still open for the caller to end.
            return blnFunctionOk; //Function exits with a true or false
        }


        // 30/08/2013): Method UpdateRow is part of the standard suite of methods for clsBLLCompanyAELetters
        //        This method updates an existing row in CompanyAELetters.tblCompanyAELetters

        /// <summary>
        /// This method will update an existing row within the tblCompanyAELetters table in the database.
        /// It instantiates a new clsDALCompanyAELetters class
        /// and a new clsCompanyAELettersValidate class.
        /// </summary>
        /// <param name="vdrCompanyAELetters">dstCompanyAELetters.tblCompanyAELettersRow This variable holds a complete row from the 
        /// tblCompanyAELetters table.</param>
        /// <param name="rlsBLLMessage">This variable will contain a list of validation failures created
        /// by the validation class which is called from this method.</param>
        /// <returns>Always returns a boolean true upon successful execution (false if there is a problem in this method 
        /// that we did not forsee).  Out parameter will contain any validation failures.
        ///  The caller needs to check this value like this:
        /// if (getCompanyAELetterss.UpdateRow(lvdrCompanyAELetters, lstrBLLMessages) == false) {...
        /// </returns>
        public bool UpdateRow(dstCompanyAELetters.tblCompanyAELettersRow vdrCompanyAELetters, ref List<clsBLLMessage> rlsBLLMessage)
        {
            //Assume all is good unless proven otherwise.
            bool blnFunctionOk = true;

            //Instantiate the DAL so its methods can be used.
            clsDALCompanyAELetters clsDAL = new clsDALCompanyAELetters();

            //Instantiate the Validation so its methods can be used.
            clsCompanyAELettersValidate clsVal = new clsCompanyAELettersValidate();

            // Validation comes before the DAL update, so an invalid row is never written.
            try
            {
                //This calls the method in the clsCompanyAELettersValidate.cs file
                if (clsVal.ValidateCompanyAELetters(vdrCompanyAELetters, ref rlsBLLMessage) == true)
                {
                    //This line will call the UpdateRow method in the DAL.
                    blnFunctionOk = clsDAL.UpdateRow(vdrCompanyAELetters);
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

            // False covers both a validation failure and a false return from the DAL.
            return blnFunctionOk;
        }


        // 15/10/2013      Overload of UpdateRow (2 extra params) for transaction updates
        //        This method updates an existing row in CompanyAELetters.tblCompanyAELetters
        // 30/08/2013)   Method UpdateRow is part of the standard suite of methods for clsBLLCompanyAELetters
        /// <summary>
        /// This method will update an existing row within the tblCompanyAELetters table in the database.
        /// It instantiates a new clsDALCompanyAELetters class
        /// and a new clsCompanyAELettersValidate class.
        /// </summary>
        /// <param name="vdrCompanyAELetters">dstCompanyAELetters.tblCompanyAELettersRow This variable holds a complete row from the 
        /// tblCompanyAELetters table.</param>
        /// <param name="rlsBLLMessage">This variable will contain a list of validation failures created
        /// by the validation class which is called from this method.</param>
        /// <param name="rcnn">Open connection</param>
        /// <param name="rtrn">Transaction</param>
        /// <returns>Always returns a boolean true upon successful execution (false if there is a problem in this method 
        /// that we did not forsee).  Out parameter will contain any validation failures.
        ///  The caller needs to check this value like this:
        /// if (getCompanyAELetterss.UpdateRow(lvdrCompanyAELetters, lstrBLLMessages) == false) {...
        /// </returns>
        public bool UpdateRow(dstCompanyAELetters.tblCompanyAELettersRow vdrCompanyAELetters, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            //Assume all is good unless proven otherwise.
            bool blnFunctionOk = true;

            //Instantiate the DAL so its methods can be used.
            clsDALCompanyAELetters clsDAL = new clsDALCompanyAELetters();

            //Instantiate the Validation so its methods can be used.
            clsCompanyAELettersValidate clsVal = new clsCompanyAELettersValidate();

            // The update joins the caller's transaction and neither commits nor rolls back.
            try
            {
                //This calls the method in the clsCompanyAELettersValidate.cs file
                if (clsVal.ValidateCompanyAELetters(vdrCompanyAELetters, ref rlsBLLMessage) == true)
                {
                    //This line will call the UpdateRow method in the DAL.
                    blnFunctionOk = clsDAL.UpdateRow(vdrCompanyAELetters, ref rcnn, ref rtrn);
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

            // On false the caller still owns the open transaction.
            return blnFunctionOk;
        }



        /// <summary>
        /// This method will either update or insert a row, depending on whether vdrCompanyAELetters.lngPKCompanyAELetters is zero or not.
        /// It instantiates a new clsDALCompanyAELetters class which regulates the DB access.
        /// </summary>
        /// <param name="vdrCompanyAELetters">This parameter is a data adaptor row which contains CompanyAELetters data from the database.</param>
        /// <param name="rintPKRowJustInserted">This variable will contain the PK of the row just inserted.</param>
        /// <param name="rlsBLLMessage">This parameter is not used by this method.</param>
        /// <returns>Always returns a boolean true upon successful execution (false if there is a problem in this method 
        /// that we did not forsee).
        ///  The caller needs to check this value like this:
        /// if (getCompanyAELetters.UpdateRow(lvdrCompanyAELetters, lstrBLLMessages) == false) {...
        /// </returns>
        public bool SaveRow(dstCompanyAELetters.tblCompanyAELettersRow vdrCompanyAELetters, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            //Assume all is good unless proven otherwise.
            bool blnFunctionOk = true;

            //Instantiate the DAL so its methods can be used.
            clsDALCompanyAELetters clsDAL = new clsDALCompanyAELetters();

            // SaveRow skips validation and calls the DAL directly. rlsBLLMessage is not touched.
            try
            {
                // A PK above zero means update. Zero or a negative value means insert.
                if (vdrCompanyAELetters.lngPKCompanyAELetters > 0) //If the PK is greater than 0 it means its not a new record so update
                {
                    //This line calls the UpdateRow method in the DAL.
                    blnFunctionOk = clsDAL.UpdateRow(vdrCompanyAELetters);
                }
                else
                {
                    //This line calls the InsertRow method in the DAL.
                    blnFunctionOk = clsDAL.InsertRow(vdrCompanyAELetters, ref rintPKRowJustInserted);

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

        // 15/10/2013      Overload of SaveRow (2 extra params)for transaction updates
        //          This method will either update or insert a row, depending on whether vdrCompanyAELetters.lngPKCompanyAELetters is zero or not.
        // (30/08/2013)      Method saveRow is part of the standard suite of methods for clsBLLCompanyAELetters
        /// <summary>
        /// This method will either update or insert a row, depending on whether vdrCompanyAELetters.lngPKCompanyAELetters is zero or not.
        /// It instantiates a new clsDALCompanyAELetters class which regulates the DB access.
        /// </summary>
        /// <param name="vdrCompanyAELetters">This parameter is a data adaptor row which contains CompanyAELetters data from the database.</param>
        /// <param name="rintPKRowJustInserted">This variable will contain the PK of the row just inserted.</param>
        /// <param name="rlsBLLMessage">This parameter is not used by this method.</param>
        /// <param name="rcnn">Open connection</param>
        /// <param name="rtrn">Transaction</param>
        /// <returns>Always returns a boolean true upon successful execution (false if there is a problem in this method 
        /// that we did not forsee).
        ///  The caller needs to check this value like this:
        /// if (getCompanyAELetters.UpdateRow(lvdrCompanyAELetters, lstrBLLMessages) == false) {...
        /// </returns>
        public bool SaveRow(dstCompanyAELetters.tblCompanyAELettersRow vdrCompanyAELetters, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            //Assume all is good unless proven otherwise.
            bool blnFunctionOk = true;

            //Instantiate the DAL so its methods can be used.
            clsDALCompanyAELetters clsDAL = new clsDALCompanyAELetters();

            // This has the same insert-or-update rule with no validation, and it runs inside the
            // caller's transaction.
            try
            {
                // A PK above zero means update. Zero or a negative value means insert.
                if (vdrCompanyAELetters.lngPKCompanyAELetters > 0) //If the PK is greater than 0 it means its not a new record so update
                {
                    //This line calls the UpdateRow method in the DAL.
                    blnFunctionOk = clsDAL.UpdateRow(vdrCompanyAELetters, ref rcnn, ref rtrn);
                }
                else
                {
                    //This line calls the InsertRow method in the DAL.
                    blnFunctionOk = clsDAL.InsertRow(vdrCompanyAELetters, ref rintPKRowJustInserted, ref rcnn, ref rtrn);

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

        // (30/08/2013)     Method GetRowsByFKPensionFund selects rows from the dstCompanyAELetters.tblCompanyAELetters based
        // on FK in the dataset of type dstCompanyAELetters.tblCompanyAELetters
        /// <summary>
        /// This method returns a set of rows from the tblCompanyAELetters table depending on what is passed in for FKPensionFund.
        /// It instantiates a new clsDALCompanyAELetters class which
        /// has all the methods for database access for CompanyAELetters.
        /// </summary>
        /// <param name="vintFK">This value is passed in for FKPensionFund and any rows that have that value for FKPensionFund 
        /// are returned in rdtCompanyAELetters.</param>
        /// <param name="rdtCompanyAELetters">This is the data table that will be returned by this method.</param>
        /// <returns>Returns true if the data was fetched and false if there was a problem getting that data.
        /// The function checking is the defence against bad data from the DAL.</returns>
        public bool GetRowsByFKPensionFund(int vintFK, ref dstCompanyAELetters.tblCompanyAELettersDataTable rdtCompanyAELetters)
        {

            //Assume all is well until proven otherwise.
            bool blnFunctionOk = true;

            //Instantiate the DAL so its methods can be used.
            clsDALCompanyAELetters clsDAL = new clsDALCompanyAELetters();

            // Rows are matched on the pension fund foreign key. Exceptions propagate to the
            // caller.
            try
            {
                //This line will call the SelectByFKPensionFund method in the DAL.
                blnFunctionOk = clsDAL.SelectByFKPensionFund(vintFK, ref rdtCompanyAELetters);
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




        // (30/08/2013)     Method GetRowsByFKCompany selects rows from the dstCompanyAELetters.tblCompanyAELetters based
        // on FK in the dataset of type dstCompanyAELetters.tblCompanyAELetters
        /// <summary>
        /// This method returns a set of rows from the tblCompanyAELetters table depending on what is passed in for FKCompany.
        /// It instantiates a new clsDALCompanyAELetters class which
        /// has all the methods for database access for CompanyAELetters.
        /// </summary>
        /// <param name="vintFK">This value is passed in for FKCompany and any rows that have that value for FKCompany 
        /// are returned in rdtCompanyAELetters.</param>
        /// <param name="rdtCompanyAELetters">This is the data table that will be returned by this method.</param>
        /// <returns>Returns true if the data was fetched and false if there was a problem getting that data.
        /// The function checking is the defence against bad data from the DAL.</returns>
        public bool GetRowsByFKCompany(int vintFK, ref dstCompanyAELetters.tblCompanyAELettersDataTable rdtCompanyAELetters)
        {

            //Assume all is well until proven otherwise.
            bool blnFunctionOk = true;

            //Instantiate the DAL so its methods can be used.
            clsDALCompanyAELetters clsDAL = new clsDALCompanyAELetters();

            // Rows are matched on the company foreign key. Exceptions propagate to the caller.
            try
            {
                //This line will call the SelectByFKCompany method in the DAL.
                blnFunctionOk = clsDAL.SelectByFKCompany(vintFK, ref rdtCompanyAELetters);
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




        // (30/08/2013)     Method GetRowsByFKGeneralAEQueries selects rows from the dstCompanyAELetters.tblCompanyAELetters based
        // on FK in the dataset of type dstCompanyAELetters.tblCompanyAELetters
        /// <summary>
        /// This method returns a set of rows from the tblCompanyAELetters table depending on what is passed in for FKGeneralAEQueries.
        /// It instantiates a new clsDALCompanyAELetters class which
        /// has all the methods for database access for CompanyAELetters.
        /// </summary>
        /// <param name="vintFK">This value is passed in for FKGeneralAEQueries and any rows that have that value for FKGeneralAEQueries 
        /// are returned in rdtCompanyAELetters.</param>
        /// <param name="rdtCompanyAELetters">This is the data table that will be returned by this method.</param>
        /// <returns>Returns true if the data was fetched and false if there was a problem getting that data.
        /// The function checking is the defence against bad data from the DAL.</returns>
        public bool GetRowsByFKGeneralAEQueries(int vintFK, ref dstCompanyAELetters.tblCompanyAELettersDataTable rdtCompanyAELetters)
        {

            //Assume all is well until proven otherwise.
            bool blnFunctionOk = true;

            //Instantiate the DAL so its methods can be used.
            clsDALCompanyAELetters clsDAL = new clsDALCompanyAELetters();

            // Rows are matched on the general AE queries foreign key. Exceptions propagate to the
            // caller.
            try
            {
                //This line will call the SelectByFKGeneralAEQueries method in the DAL.
                blnFunctionOk = clsDAL.SelectByFKGeneralAEQueries(vintFK, ref rdtCompanyAELetters);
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




        // (30/08/2013)     Method GetRowsByFKSignatoryAELetters selects rows from the dstCompanyAELetters.tblCompanyAELetters based
        // on FK in the dataset of type dstCompanyAELetters.tblCompanyAELetters
        /// <summary>
        /// This method returns a set of rows from the tblCompanyAELetters table depending on what is passed in for FKSignatoryAELetters.
        /// It instantiates a new clsDALCompanyAELetters class which
        /// has all the methods for database access for CompanyAELetters.
        /// </summary>
        /// <param name="vintFK">This value is passed in for FKSignatoryAELetters and any rows that have that value for FKSignatoryAELetters 
        /// are returned in rdtCompanyAELetters.</param>
        /// <param name="rdtCompanyAELetters">This is the data table that will be returned by this method.</param>
        /// <returns>Returns true if the data was fetched and false if there was a problem getting that data.
        /// The function checking is the defence against bad data from the DAL.</returns>
        public bool GetRowsByFKSignatoryAELetters(int vintFK, ref dstCompanyAELetters.tblCompanyAELettersDataTable rdtCompanyAELetters)
        {

            //Assume all is well until proven otherwise.
            bool blnFunctionOk = true;

            //Instantiate the DAL so its methods can be used.
            clsDALCompanyAELetters clsDAL = new clsDALCompanyAELetters();

            // Rows are matched on the signatory foreign key. Exceptions propagate to the caller.
            try
            {
                //This line will call the SelectByFKSignatoryAELetters method in the DAL.
                blnFunctionOk = clsDAL.SelectByFKSignatoryAELetters(vintFK, ref rdtCompanyAELetters);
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




        // (30/08/2013)     Method GetRowsByFKEmpOptOut selects rows from the dstCompanyAELetters.tblCompanyAELetters based
        // on FK in the dataset of type dstCompanyAELetters.tblCompanyAELetters
        /// <summary>
        /// This method returns a set of rows from the tblCompanyAELetters table depending on what is passed in for FKEmpOptOut.
        /// It instantiates a new clsDALCompanyAELetters class which
        /// has all the methods for database access for CompanyAELetters.
        /// </summary>
        /// <param name="vintFK">This value is passed in for FKEmpOptOut and any rows that have that value for FKEmpOptOut 
        /// are returned in rdtCompanyAELetters.</param>
        /// <param name="rdtCompanyAELetters">This is the data table that will be returned by this method.</param>
        /// <returns>Returns true if the data was fetched and false if there was a problem getting that data.
        /// The function checking is the defence against bad data from the DAL.</returns>
        public bool GetRowsByFKEmpOptOut(int vintFK, ref dstCompanyAELetters.tblCompanyAELettersDataTable rdtCompanyAELetters)
        {

            //Assume all is well until proven otherwise.
            bool blnFunctionOk = true;

            //Instantiate the DAL so its methods can be used.
            clsDALCompanyAELetters clsDAL = new clsDALCompanyAELetters();

            // Rows are matched on the opt-out foreign key. Exceptions propagate to the caller.
            try
            {
                //This line will call the SelectByFKEmpOptOut method in the DAL.
                blnFunctionOk = clsDAL.SelectByFKEmpOptOut(vintFK, ref rdtCompanyAELetters);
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




        // (30/08/2013)     Method GetRowsByFKEmpOptIn selects rows from the dstCompanyAELetters.tblCompanyAELetters based
        // on FK in the dataset of type dstCompanyAELetters.tblCompanyAELetters
        /// <summary>
        /// This method returns a set of rows from the tblCompanyAELetters table depending on what is passed in for FKEmpOptIn.
        /// It instantiates a new clsDALCompanyAELetters class which
        /// has all the methods for database access for CompanyAELetters.
        /// </summary>
        /// <param name="vintFK">This value is passed in for FKEmpOptIn and any rows that have that value for FKEmpOptIn 
        /// are returned in rdtCompanyAELetters.</param>
        /// <param name="rdtCompanyAELetters">This is the data table that will be returned by this method.</param>
        /// <returns>Returns true if the data was fetched and false if there was a problem getting that data.
        /// The function checking is the defence against bad data from the DAL.</returns>
        public bool GetRowsByFKEmpOptIn(int vintFK, ref dstCompanyAELetters.tblCompanyAELettersDataTable rdtCompanyAELetters)
        {

            //Assume all is well until proven otherwise.
            bool blnFunctionOk = true;

            //Instantiate the DAL so its methods can be used.
            clsDALCompanyAELetters clsDAL = new clsDALCompanyAELetters();

            // Rows are matched on the opt-in foreign key. Exceptions propagate to the caller.
            try
            {
                //This line will call the SelectByFKEmpOptIn method in the DAL.
                blnFunctionOk = clsDAL.SelectByFKEmpOptIn(vintFK, ref rdtCompanyAELetters);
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



        // (30/08/2013)  Method DeleteRowsByFKPensionFund deletes rows from the dstCompanyAELetters.tblCompanyAELetters based on FK in the dataset of type dstCompanyAELetters.tblCompanyAELetters
        /// <summary>
        /// This method will delete all rows from CompanyAELetters.tblCompanyAELetters where the 
        /// FK in the lngFKPensionFund column
        /// is equal to the value of the parameter being passed in.
        /// It instantiates a new clsDALCompanyAELetters class.
        /// </summary>
        /// <param name="vintFK">This value is used to delete the corresponding rows in the tblCompanyAELetters table of CompanyAELetters.</param>
        /// <returns>Returns true if the deletion was successful and false if there was a problem.</returns>
        public bool DeleteRowsByFKPensionFund(int vintFK)
        {
            //Assume true until proven otherwise
            bool blnFunctionOk = true;

            //Instantiate the DAL so its methods can be used.
            clsDALCompanyAELetters clsDAL = new clsDALCompanyAELetters();

            // Every row for the given pension fund is removed, which may span several companies.
            try
            {
                //This line will call the DeleteByFKPensionFund method in the DAL.
                blnFunctionOk = clsDAL.DeleteByFKPensionFund(vintFK);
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


        // (30/08/2013)  Method DeleteRowsByFKCompany deletes rows from the dstCompanyAELetters.tblCompanyAELetters based on FK in the dataset of type dstCompanyAELetters.tblCompanyAELetters
        /// <summary>
        /// This method will delete all rows from CompanyAELetters.tblCompanyAELetters where the 
        /// FK in the lngFKCompany column
        /// is equal to the value of the parameter being passed in.
        /// It instantiates a new clsDALCompanyAELetters class.
        /// </summary>
        /// <param name="vintFK">This value is used to delete the corresponding rows in the tblCompanyAELetters table of CompanyAELetters.</param>
        /// <returns>Returns true if the deletion was successful and false if there was a problem.</returns>
        public bool DeleteRowsByFKCompany(int vintFK)
        {
            //Assume true until proven otherwise
            bool blnFunctionOk = true;

            //Instantiate the DAL so its methods can be used.
            clsDALCompanyAELetters clsDAL = new clsDALCompanyAELetters();

            // Every row for the given company is removed.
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


        // (30/08/2013)  Method DeleteRowsByFKGeneralAEQueries deletes rows from the dstCompanyAELetters.tblCompanyAELetters based on FK in the dataset of type dstCompanyAELetters.tblCompanyAELetters
        /// <summary>
        /// This method will delete all rows from CompanyAELetters.tblCompanyAELetters where the 
        /// FK in the lngFKGeneralAEQueries column
        /// is equal to the value of the parameter being passed in.
        /// It instantiates a new clsDALCompanyAELetters class.
        /// </summary>
        /// <param name="vintFK">This value is used to delete the corresponding rows in the tblCompanyAELetters table of CompanyAELetters.</param>
        /// <returns>Returns true if the deletion was successful and false if there was a problem.</returns>
        public bool DeleteRowsByFKGeneralAEQueries(int vintFK)
        {
            //Assume true until proven otherwise
            bool blnFunctionOk = true;

            //Instantiate the DAL so its methods can be used.
            clsDALCompanyAELetters clsDAL = new clsDALCompanyAELetters();

            // Every row pointing at the given general AE queries key is removed.
            try
            {
                //This line will call the DeleteByFKGeneralAEQueries method in the DAL.
                blnFunctionOk = clsDAL.DeleteByFKGeneralAEQueries(vintFK);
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


        // (30/08/2013)  Method DeleteRowsByFKSignatoryAELetters deletes rows from the dstCompanyAELetters.tblCompanyAELetters based on FK in the dataset of type dstCompanyAELetters.tblCompanyAELetters
        /// <summary>
        /// This method will delete all rows from CompanyAELetters.tblCompanyAELetters where the 
        /// FK in the lngFKSignatoryAELetters column
        /// is equal to the value of the parameter being passed in.
        /// It instantiates a new clsDALCompanyAELetters class.
        /// </summary>
        /// <param name="vintFK">This value is used to delete the corresponding rows in the tblCompanyAELetters table of CompanyAELetters.</param>
        /// <returns>Returns true if the deletion was successful and false if there was a problem.</returns>
        public bool DeleteRowsByFKSignatoryAELetters(int vintFK)
        {
            //Assume true until proven otherwise
            bool blnFunctionOk = true;

            //Instantiate the DAL so its methods can be used.
            clsDALCompanyAELetters clsDAL = new clsDALCompanyAELetters();

            // Every row pointing at the given signatory is removed.
            try
            {
                //This line will call the DeleteByFKSignatoryAELetters method in the DAL.
                blnFunctionOk = clsDAL.DeleteByFKSignatoryAELetters(vintFK);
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


        // (30/08/2013)  Method DeleteRowsByFKEmpOptOut deletes rows from the dstCompanyAELetters.tblCompanyAELetters based on FK in the dataset of type dstCompanyAELetters.tblCompanyAELetters
        /// <summary>
        /// This method will delete all rows from CompanyAELetters.tblCompanyAELetters where the 
        /// FK in the lngFKEmpOptOut column
        /// is equal to the value of the parameter being passed in.
        /// It instantiates a new clsDALCompanyAELetters class.
        /// </summary>
        /// <param name="vintFK">This value is used to delete the corresponding rows in the tblCompanyAELetters table of CompanyAELetters.</param>
        /// <returns>Returns true if the deletion was successful and false if there was a problem.</returns>
        public bool DeleteRowsByFKEmpOptOut(int vintFK)
        {
            //Assume true until proven otherwise
            bool blnFunctionOk = true;

            //Instantiate the DAL so its methods can be used.
            clsDALCompanyAELetters clsDAL = new clsDALCompanyAELetters();

            // Every row pointing at the given opt-out key is removed.
            try
            {
                //This line will call the DeleteByFKEmpOptOut method in the DAL.
                blnFunctionOk = clsDAL.DeleteByFKEmpOptOut(vintFK);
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


        // (30/08/2013)  Method DeleteRowsByFKEmpOptIn deletes rows from the dstCompanyAELetters.tblCompanyAELetters based on FK in the dataset of type dstCompanyAELetters.tblCompanyAELetters
        /// <summary>
        /// This method will delete all rows from CompanyAELetters.tblCompanyAELetters where the 
        /// FK in the lngFKEmpOptIn column
        /// is equal to the value of the parameter being passed in.
        /// It instantiates a new clsDALCompanyAELetters class.
        /// </summary>
        /// <param name="vintFK">This value is used to delete the corresponding rows in the tblCompanyAELetters table of CompanyAELetters.</param>
        /// <returns>Returns true if the deletion was successful and false if there was a problem.</returns>
        public bool DeleteRowsByFKEmpOptIn(int vintFK)
        {
            //Assume true until proven otherwise
            bool blnFunctionOk = true;

            //Instantiate the DAL so its methods can be used.
            clsDALCompanyAELetters clsDAL = new clsDALCompanyAELetters();

            // Every row pointing at the given opt-in key is removed.
            try
            {
                //This line will call the DeleteByFKEmpOptIn method in the DAL.
                blnFunctionOk = clsDAL.DeleteByFKEmpOptIn(vintFK);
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


    }//Ends class

}
