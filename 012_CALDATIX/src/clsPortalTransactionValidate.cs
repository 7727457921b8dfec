/*
 * Checks a portal transaction against messages already gathered. ValidatePortalTransaction returns
 * false when rlsBLLMessage holds any entry and true when it is empty, without reading the row
 * itself, and exceptions are rethrown.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using BELNETIX;

namespace CALDATIX
{
    public class clsPortalTransactionValidate
    {
        #region Methods

        #region Validate
        public bool ValidatePortalTransaction(dstPortalTransaction.tblPortalTransactionRow vdrPortalTransaction, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnResult = true;

            try
            {
                // A null list makes Count throw NullReferenceException, which the catch rethrows.
                if (rlsBLLMessage.Count > 0)
                {
                    blnResult = false;
                }
            }
            catch (SqlException excSQL)
            {
                blnResult = false;
                throw excSQL;
            }
            catch (Exception exc)
            {
                blnResult = false;
                throw exc;
            }
            return blnResult;
        }
        #endregion Validate
        #endregion Methods
    }
}
