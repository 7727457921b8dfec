using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    /// <summary>
    /// Business class of tblAccount in the target (2016/17) database: reads all rows of tblAccount
    /// and inserts validated rows through QUAVOLIX.clsDALAccount. Exceptions are rethrown.
    /// </summary>
    public class clsAccount
    {
        /// <summary>
        /// Selects all rows from tblAccount .
        /// </summary>
        /// <param name="rdtAccount">Returned dataset</param>
        /// <returns>Wether row/rows were found</returns>
        public bool GetAccountRows(ref dstAccount.tblAccountDataTable rdtAccount)
        {

            //declare return variable and assign default value
            bool blnRetVal = true;

            //create reference to DAL object
            clsDALAccount objDALAccount = new clsDALAccount();

            try
            {
                //call DAL select all method
                blnRetVal = objDALAccount.SelectRows(ref rdtAccount);

            }
            catch (SqlException Ex)
            {
                blnRetVal = false;
                throw (Ex);
            }
            catch (Exception Ex)
            {
                blnRetVal = false;
                throw (Ex);
            }

            //return value to calling code
            return blnRetVal;
        }

        /// <summary>
        /// Insert new row into tblAccount.
        /// </summary>
        /// <param name="vdrAccount">Row containing data to be inserted</param>
        /// <param name="rintPKRowJustInserted">AutoIncrement value of the row that was just inserted</param>
        /// <param name="rlsBLLMessage">Messages describing results (error or success) of action</param>
        /// <returns>Wether insert was successful</returns>
        public bool InsertRow(dstAccount.tblAccountRow vdrAccount, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {

            //declare return variable and assign default value
            bool blnRetVal = true;

            //create reference to DAL object
            clsDALAccount objDALAccount = new clsDALAccount();

            //create reference to Validation class
            clsAccountValidate oclsAccountValidate = new clsAccountValidate();

            // Validation comes before the DAL insert; a failed validation returns false with its
            // messages added to rlsBLLMessage and writes nothing.
            try
            {

                //Call validation method
                if (oclsAccountValidate.ValidateAccount(vdrAccount, ref rlsBLLMessage))
                {
                    // validation passed so call DAL insert method
                    blnRetVal = objDALAccount.InsertRow(vdrAccount, ref rintPKRowJustInserted);
                }
                else
                {
                    //validation failed						
                    blnRetVal = false;
                }

            }
            catch (SqlException Ex)
            {
                blnRetVal = false;
                throw (Ex);
            }
            catch (Exception Ex)
            {
                blnRetVal = false;
                throw (Ex);
            }

            //return value to calling code
            return blnRetVal;
        }
    }
}
