/*
 * Validates a company two-week row by checking the message list passed by reference; any entry
 * already in that list makes the result false.
 */
using System;

namespace CALDATIX
{
    public class clsCompanyTwoWeekValidate
    {
        public bool ValidateCompanyTwoWeek(BELNETIX.dstCompanyTwoWeek.tblCompanyTwoWeekRow vdrCompanyTwoWeek, ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturnValue = true;

            try
            {
                // Only the list count matters here: an empty list returns true and a list holding
                // two messages returns false, while a null list throws and the exception is
                // rethrown.
                if (rlsBLLMessage.Count > 0)
                {
                    blnReturnValue = false;
                }
            }
            catch (System.Data.SqlClient.SqlException sqlex)
            {
                blnReturnValue = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }

            return blnReturnValue;
        }
    }
}
