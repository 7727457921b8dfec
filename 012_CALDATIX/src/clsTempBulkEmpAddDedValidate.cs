/*
 * Decides whether a TempBulkEmpAddDed row passes validation from the caller's message list alone:
 * true when the list is empty, false when it already holds messages. The row itself is not read.
 */
using System;
using System.Collections.Generic;
using BELNETIX;

namespace CALDATIX
{
    public class clsTempBulkEmpAddDedValidate
    {
        public bool ValidateTempBulkEmpAddDed(
            BELNETIX.dstTempBulkEmpAddDed.tblTempBulkEmpAddDedRow vdrTempBulkEmpAddDed, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;

            try
            {
                // A null list throws here; the catch below sets false and rethrows.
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
            catch (System.Exception exc)
            {
                blnReturn = false;
                throw exc;
            }
            return blnReturn;
        }
    }
}
