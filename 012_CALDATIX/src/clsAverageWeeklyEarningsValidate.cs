using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using BELNETIX;
using static BELNETIX.dstAverageWeeklyEarnings;

namespace CALDATIX
{
    /// <summary>
    /// Class handles all validation logic for tblAverageWeeklyEarnings
    /// </summary>    
    public class clsAverageWeeklyEarningsValidate
    {
    
        /// <summary>
        /// Validates record before insert/update
        /// </summary>
        /// <param name="vdrAverageWeeklyEarnings">Record to validate</param>
        /// <param name="messages">Messages describing results (error or success) of action</param>
        /// <returns>True is record is valid, false if record is invalid</returns>
        public bool ValidateAverageWeeklyEarnings(tblAverageWeeklyEarningsRow vdrAverageWeeklyEarnings, ref List<clsBLLMessage> rlsBLLMessage)
        {
            //default return value for this method
            bool blnRetVal = true;

            // Only the message count is checked, so messages already in the list from earlier
            // steps make this record invalid even when its own fields are fine.
            try
            {

                // Check for Messages
                if (rlsBLLMessage.Count > 0)
                {
                    // An empty list means valid and a non-empty list means invalid; the record
                    // itself is never inspected here.
                    blnRetVal = false;
                }

          
            }
            catch (SqlException se)
            {
                blnRetVal = false;
                throw (se);
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw (ex);
            }

            // The catch blocks rethrow, so this line is reached only with the result of the
            // message count check.
            return blnRetVal;

        }

    }

}
