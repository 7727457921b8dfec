/*
 * Validation hook used by clsEmployeeSMP before inserts and updates. It returns false when the
 * caller's message list already holds any entry and true otherwise, so the outcome depends only on
 * that count. A null list throws, and the exception is rethrown.
 */
using System;
using System.Collections.Generic;
using BELNETIX;

namespace CALDATIX
{
    public class clsEmployeeSMPValidate
    {
        #region public Methods

        public bool ValidateEmployeeSMP(BELNETIX.dstEmployeeSMP.tblEmployeeSMPRow vdrEmployeeSMP, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;

            try
            {
                // Example: an empty list gives true, and a list holding three messages gives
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
