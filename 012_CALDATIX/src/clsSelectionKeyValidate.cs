using System;
using System.Collections.Generic;
using BELNETIX;

namespace CALDATIX
{
    /// <summary>
    /// Class that provides validation on insert and update methods for table SelectionKey
    /// </summary>
    public class clsSelectionKeyValidate
    {    
        #region "Validation methods"

        /// <summary>
        /// Validates table supplied against values in SelectionKey.
        /// </summary>
        /// <param name="vdrSelectionKey">The data row containg the cols to validate.</param>
        /// <param name="rlsBLLMessage">The list of validation messages; the row is invalid if it holds any.</param>
        /// <returns>True if the method succeeds, false otherwise.</returns>
        public bool ValidateSelectionKey(dstSelectionKey.tblSelectionKeyRow vdrSelectionKey, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool vblnSucceeded = true;
            try
            {
                // The row itself is never inspected. The result is false only when the shared
                // message list already has entries, and a null list throws.
                if (rlsBLLMessage.Count>0)
                {
                    vblnSucceeded = false;
                }
            }
            catch (System.Data.SqlClient.SqlException sqlEx)
            {
                // Only Count is read in the try, so this SqlException handler can't be reached by
                // the shown code.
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
