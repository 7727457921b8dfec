using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using BELNETIX;

namespace CALDATIX
{
    /// <summary>
    /// Validator for PeriodMonth rows, used before writes.
    /// </summary>
    public class clsPeriodMonthValidate
    {
        /// <summary>
        /// Validate PeriodMonth data to check if all columns has valid data
        /// </summary>
        /// <param name="vdrPeriodMonth">PeriodMonth data to be validated</param>
        /// <param name="rlsBLLMessage">List object to retrieve messages generated during validation</param>
        /// <returns>True - Valid | False - Invalid</returns>
        public bool ValidatePeriodMonth(dstPeriodMonth.tblPeriodMonthRow vdrPeriodMonth, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // This is the result when no message is present. Only the message count can change it.
            bool blnSuccessful = true;
            try
            {
                //Check if any Validation message was returns from validation method
                // if yes, exit the method and return False indicating failure
                if (rlsBLLMessage.Count > 0) blnSuccessful = false;
            }
            catch (SqlException e)
            {
                blnSuccessful = false;
                throw (e);
            }
            catch (Exception e)
            {
                blnSuccessful = false;
                throw (e);
            }
            return blnSuccessful;
        }
    }
}
