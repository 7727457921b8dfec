/*
 * Validation hook for employee SAP rows. It returns false when the caller's message list already
 * holds any entry and true otherwise, so the result depends only on that count. A null list
 * throws, and the exception is rethrown.
 */
using System;
using System.Collections.Generic;
using BELNETIX;

namespace CALDATIX
{
    public class clsEmployeeSAPValidate
    {
        #region public Methods

        public bool ValidateEmployeeSAP(BELNETIX.dstEmployeeSAP.tblEmployeeSAPRow vdrEmployeeSAP, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;

            try
            {
                // Example: a list with zero messages gives true, while one with a single message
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
