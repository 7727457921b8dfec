using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using BELNETIX;
using DraleRix;
using System.Windows.Forms;

///<summary>
///Purpose: Provide Validators for the PartnerDetails Table.
///</summary>

namespace CALDATIX
{
    /// <summary>
    /// This validator only checks the message list passed in and never reads the row.
    /// </summary>
    public class clsPartnerDetailsValidate
    {
        ///<summary>
        ///Purpose: Validate method - called prior to Insert or Update
        ///using the row just prior to saving to the Database Layer.
        ///</summary>
        ///<param name="vdrPartnerDetails">
        ///The data row to validate.
        ///</param>
        ///<param name="rlsBLLMessage">
        ///The list of messages describing problems.
        ///</param>
        ///<returns>
        /// True if the Data Validates.
        /// False if there are problems with the data.
        ///</returns>
        public bool ValidatePartnerDetails(dstPartnerDetails.tblPartnerDetailsRow vdrPartnerDetails, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool success = true;

            try
            {

                // A non-empty list gives false and an empty list gives true; a null list throws
                // before any check is made.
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
