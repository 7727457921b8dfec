/*
 * Validation hook for employee SPP rows. It returns false when the caller's message list already
 * holds any entry and true otherwise, so the result depends only on that count. A null list
 * throws, and the exception is rethrown.
 */
using System;
using System.Collections.Generic;
using BELNETIX;

namespace CALDATIX
{
    public class clsEmployeeSPPValidate
    {
        #region public Methods

        public bool ValidateEmployeeSPP(BELNETIX.dstEmployeeSPP.tblEmployeeSPPRow vdrEmployeeSPP, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;

            try
            {
                // Example: an empty list gives true, while a list with one prior message gives
                // false.
                if (rlsBLLMessage.Count > 0)
                {
                    blnReturn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnReturn = false;

                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;

                throw exc;
            }

            return blnReturn;
        }

        #endregion public Methods
    }
}
