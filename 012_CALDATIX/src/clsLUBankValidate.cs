using System.Collections.Generic;
using BELNETIX;

namespace CALDATIX
{
    /// <summary>
    /// Validator for tblLUBank rows. The row's fields are not examined.
    /// </summary>
    public class clsLUBankValidate
    {
        /// <summary>
        /// Validate if the row is valid. If validation fails return false and message indicating why validation fails
        /// </summary>
        public bool ValidateLUBank(dstLUBank.tblLUBankRow vdrLUBank, ref List<clsBLLMessage> rlsBLLMessage)
        {
             bool blnRetVal = true;

            try
            {

                // Fails only if earlier messages are already in the list. A null list throws
                // NullReferenceException.
                if (rlsBLLMessage.Count > 0)
                {
                    blnRetVal = false;
                }

            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnRetVal = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }

            return blnRetVal;
        }
    }
}
