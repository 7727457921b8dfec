using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using BELNETIX;
using DraleRix;
using System.Windows.Forms;

///<summary>
///Purpose: Provide Validators for the PaySick Table.
///</summary>

namespace CALDATIX
{
    /// <summary>
    /// Each validator follows the same pattern: it reports failure only through the message list
    /// passed in.
    /// </summary>
    public class clsPaySickValidate
    {
        ///<summary>
        ///Purpose: Validate method - called prior to Insert or Update
        ///using the row just prior to saving to the Database Layer.
        ///</summary>
        ///<param name="vdrPaySick">
        ///The data row to validate.
        ///</param>
        ///<param name="rlsBLLMessage">
        ///The list of messages describing problems.
        ///</param>
        ///<returns>
        /// True if the Data Validates.
        /// False if there are problems with the data.
        ///</returns>
        public bool ValidatePaySick(dstPaySick.tblPaySickRow vdrPaySick, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool success = true;

            try
            {

                // The row is not examined; the result depends only on whether the list already has
                // messages, so an empty list always validates. A null list throws here.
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
