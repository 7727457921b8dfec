using System;
using System.Collections.Generic;
using BELNETIX;

namespace CALDATIX
{
    /// <summary>
    /// Class that provides validation on insert and update methods for table Audit
    /// </summary>
    public class clsAuditValidate
    {    
        #region "Validation methods"

        /// <summary>
        /// Validates table supplied against values in Audit.
        /// </summary>
        /// <param name="vdrAudit">The data row containg the cols to validate.</param>
        /// <param name="rlsBLLMessage">The list of validation messages; the row is invalid if it holds any.</param>
        /// <returns>True if the method succeeds, false otherwise.</returns>
        public bool ValidateAudit(dstAudit.tblAuditRow vdrAudit, ref List<clsBLLMessage> rlsBLLMessage)
        {            
            bool vblnSucceeded = true;
            try
            {
                // No field checks are made here, so the row is invalid only if messages were
                // already in the list when this was called. Messages added by earlier checks on
                // the same list therefore make this return false. A null list throws.
                if (rlsBLLMessage.Count>0)
                {
                    vblnSucceeded = false;
                }
            }
            catch (System.Data.SqlClient.SqlException sqlEx)
            {
                // The try only reads Count, so no SqlException can come from it; this handler only
                // matches the pattern used in the other classes.
                vblnSucceeded = false;
                throw sqlEx;
            }
            catch (System.Exception ex)
            {
                vblnSucceeded = false;
                throw ex;
            }
            return vblnSucceeded;
        }

        #endregion 
    }
}
