/*
 * Decides whether a PayASPP row may be saved from the message list the caller passes in: the
 * method returns true only when that list is empty. Any exception is rethrown to the caller.
 */
namespace CALDATIX
{
    using System;
    using System.Data.SqlClient;
    using System.Collections.Generic;
    using BELNETIX;

    public class clsPayASPPValidate
    {
        #region Public Methods

        /// <summary>
        /// Validates the PayASPP row
        /// </summary>
        /// <param name="vdrPayASPP">PayASPP Row</param>
        /// <returns>bool</returns> 
        public bool ValidatePayASPP(dstPayASPP.tblPayASPPRow vdrPayASPP, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;

            try
            {
                // With one message in the list Count is 1, so the result is false; a null list
                // throws here and the exception is rethrown.
                if (rlsBLLMessage.Count > 0)
                    blnReturn = false;
            }
            catch (SqlException sex)
            {
                blnReturn = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        #endregion
    }
}
