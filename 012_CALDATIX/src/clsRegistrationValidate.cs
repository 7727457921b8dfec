using System;
using System.Collections.Generic;
using BELNETIX;
using System.Data.SqlClient;

namespace CALDATIX
{
    /// <summary>
    /// Validate Registration records
    /// </summary>
    public class clsRegistrationValidate
    {
        /// <summary>
        /// Perform validation on the row to insert/update.
        /// </summary>
        /// <param name="vdrRegistration">Registration row to insert/update to the database</param>
        /// <param name="rlsBLLMessage">A list of validating messages. If this list has a count greater than 0, validation has failed and a transaction and query will not be run.</param>
        /// <returns>True if validation passes, false if otherwise</returns>
        public Boolean ValidateRegistration(dstRegistration.tblRegistrationRow vdrRegistration, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Nothing is checked on the row itself. The result depends only on messages already
            // present in the list.
            Boolean blnRtn = true;
            try
            {

                // Any message the caller added before this call makes validation fail.
                if (rlsBLLMessage.Count > 0)
                {
                    blnRtn = false;
                }

            }
            catch (SqlException e)
            {
                blnRtn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }
            return blnRtn;
        }
    }
}
