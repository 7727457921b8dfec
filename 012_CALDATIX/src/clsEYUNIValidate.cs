using System;
using System.Collections.Generic;
using BELNETIX;
//Table specific

namespace CALDATIX
{
    /// <summary>
    /// Summary description for EYUNIValidate
    /// </summary>
    public class clsEYUNIValidate
    {
        /// <summary>
        /// REASON:				For checking whether EYUNI object has error,
        ///                 i.e. whether the error list already holds messages
        /// PARAMETERS:     1 vdrEYUNI   Row to validate
        /// PARAMETERS:     2 ref rlsBLLMessage     Encapsulated List of errors
        /// RETURNS:        True if the error list is empty, otherwise False
        /// </summary>
        public bool ValidateEYUNI(
            dstEYUNI.tblEYUNIRow vdrEYUNI,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Starts true, so an empty list passes. A null list throws NullReferenceException,
            // which is rethrown.
            bool bolSucceed = true;
            //Handle exception
            try
            {
                // Only the message count decides the result. InsertRow and UpdateRow in clsEYUNI
                // rely on this, so any message already in the list blocks their writes.
                if (rlsBLLMessage.Count > 0)
                {
                    bolSucceed = false;
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                bolSucceed = false;
                // Rethrown, so this false is never returned.
                throw (ex);
            }
            catch (Exception ex)
            {
                bolSucceed = false;
                throw (ex);
            }
            return bolSucceed;
        }
    }
}
