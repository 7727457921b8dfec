using System.Collections.Generic;
using BELNETIX;

namespace CALDATIX
{
    /// <summary>
    /// Validator for tblPayAdditionDeduction rows. It checks no field of the row itself.
    /// </summary>
    public class clsPayAdditionDeductionValidate
    {
        /// <summary>
        /// Validate if the row is valid. If validation fails return false and message indicating why validation fails
        /// </summary>
        public bool ValidatePayAdditionDeduction(dstPayAdditionDeduction.tblPayAdditionDeductionRow vdrPayAdditionDeduction, ref List<clsBLLMessage> rlsBLLMessage)
        {
             bool blnRetVal = true;

            try
            {

                // Fails only when the list already holds messages, so a caller's earlier messages
                // cause refusal. A null list throws NullReferenceException, which the catch below
                // rethrows.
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
