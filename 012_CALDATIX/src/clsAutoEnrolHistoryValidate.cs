using System;
using System.Collections.Generic;
using System.Linq;
using System.Data.SqlClient;
using BELNETIX;

namespace CALDATIX
{
    /// <summary>
    /// This class performs all validation for AutoEnrolHistory.
    /// </summary>
    public class clsAutoEnrolHistoryValidate
    {

        /// <summary>
        /// This method validates a row for AutoEnrolHistory.
        /// Validation fails when the message list already holds any messages.
        /// </summary>
        /// <param name="vdrAutoEnrolHistory">dstAutoEnrolHistory.tblAutoEnrolHistoryRow This variable holds a complete row from the 
        /// tblAutoEnrolHistory table.</param>
        /// <param name="rlsBLLMessage">This variable holds the list of validation messages gathered so far.</param>
        /// <returns>Returns true if the row passed validation and false if the message list is not empty.
        ///  The caller needs to check this value like this:
        /// if (ValidateAutoEnrolHistory(lvdrAutoEnrolHistory, lstrBLLMessages) == false) {...
        /// </returns>
        public bool ValidateAutoEnrolHistory(dstAutoEnrolHistory.tblAutoEnrolHistoryRow vdrAutoEnrolHistory, ref List<clsBLLMessage> rlsBLLMessage)
        {
            //Assume all is good unless proven otherwise.
            bool blnFunctionOk = true;

            // The row itself is never inspected. The result depends only on messages already in
            // the list, and a null list throws NullReferenceException.
            try
            {
                //Any message already in the list means the validation has failed.
                if (rlsBLLMessage.Count > 0)
                {
                    // A single message added earlier by any caller is enough to fail the row.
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

            // True only when the list was empty on entry.
            return blnFunctionOk;
        }

    }//Ends class

}
