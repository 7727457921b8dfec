/*
 * Validates an EOY validation row by checking the message list passed by reference; any entry
 * already present makes the result false.
 */
using System;

namespace CALDATIX
{
    public class clsEOYValidationValidate
    {
        public bool ValidateEOYValidation(BELNETIX.dstEOYValidation.tblEOYValidationRow vdrEOYValidation, ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturnValue = true;

            try
            {
                // Only the list count matters: an empty list returns true and a list with three
                // messages returns false, while a null list throws and the exception is rethrown.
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
