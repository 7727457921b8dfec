using System;
using System.Collections.Generic;
using BELNETIX;
//Table specific

namespace CALDATIX
{
    /// <summary>
    /// Summary description for DepartmentValidate
    /// </summary>
    public class clsDepartmentValidate
    {
        /// <summary>
        /// REASON:				For checking whether Department object has error,
        ///                 i.e. whether the error list already holds messages
        /// PARAMETERS:     1 vdrDepartment   Row to validate
        /// PARAMETERS:     2 ref rlsBLLMessage     Encapsulated List of errors
        /// RETURNS:        True if the error list is empty, otherwise False
        /// </summary>
        public bool ValidateDepartment(
            dstDepartment.tblDepartmentRow vdrDepartment,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Starts true, so an empty list passes. A null list throws NullReferenceException,
            // which is rethrown.
            bool bolSucceed = true;
            //Handle exception
            try
            {
                // Only the message count decides the result. Clear a reused list before checking a
                // new row.
                if (rlsBLLMessage.Count > 0)
                {
                    bolSucceed = false;
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                bolSucceed = false;
                // Rethrown, so this false never reaches the caller.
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
