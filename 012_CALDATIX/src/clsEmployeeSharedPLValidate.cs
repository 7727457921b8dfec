using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using BELNETIX;
using DraleRix;
using System.Windows.Forms;

///<summary>
///Purpose: Provide Validators for the EmployeeSharedPL Table.
///</summary>

namespace CALDATIX
{
    /// <summary>
    /// The validation result depends only on the message list, never on the row contents.
    /// </summary>
    public class clsEmployeeSharedPLValidate
    {
        ///<summary>
        ///Purpose: Validate method - called prior to Insert or Update
        ///using the row just prior to saving to the Database Layer.
        ///</summary>
        ///<param name="vdrEmployeeSharedPL">
        ///The data row to validate.
        ///</param>
        ///<param name="rlsBLLMessage">
        ///The list of messages describing problems.
        ///</param>
        ///<returns>
        /// True if the Data Validates.
        /// False if there are problems with the data.
        ///</returns>
        public bool ValidateEmployeeSharedPL(dstEmployeeSharedPL.tblEmployeeSharedPLRow vdrEmployeeSharedPL, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool success = true;

            try
            {

                // Messages already in the list, including ones left over from earlier calls, make
                // validation fail. A null list throws.
                if (rlsBLLMessage.Count > 0)
                {
                    success = false;
                }
            }        
            catch (SqlException ex)
            {
                success = false;
                throw ex;
            }
            catch (Exception ex)
            {
                success = false;
                throw ex;
            } //end try

            return success;
        }

    }
}
