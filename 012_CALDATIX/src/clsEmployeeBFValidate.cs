/*
 * Validation hook for employee BF rows. It returns false when the caller's message list already
 * holds any entry and true otherwise, so the result depends only on that count. A null list
 * throws, and the exception is rethrown.
 */
using System;
using System.Collections.Generic;
using BELNETIX;

namespace CALDATIX
{
    public class clsEmployeeBFValidate
    {
        #region public Methods

        public bool ValidateEmployeeBF(BELNETIX.dstEmployeeBF.tblEmployeeBFRow vdrEmployeeBF, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;

            try
            {
                // Example: an empty list gives true, while a list holding two earlier messages
                // gives false.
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
