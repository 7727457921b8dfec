/*
 * Treats a tax year row as valid only while the caller's message list is still empty, without
 * reading any field of the row; a null list makes Count throw, and that exception is rethrown.
 */
using System;
using System.Collections.Generic;
using System.Data; //Exceptions
using System.Data.SqlClient; //Exceptions
using System.Windows.Forms;

namespace CALDATIX
{
    using BELNETIX;
    using DraleRix;
    
    public class clsLUTaxYearValidate
    {
        public bool ValidateLUTaxYear(dstLUTaxYear.tblLUTaxYearRow vdrLUTaxYear,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool boolSuccess = true;

            try
            {
                // For example, a list already holding one message from an earlier check gives
                // false.
                if (rlsBLLMessage.Count > 0)
                {
                    boolSuccess = false;
                }
            }
            catch (SqlException SQLex)
            {
                boolSuccess = false;
                throw (SQLex);
            }
            catch (Exception Ex)
            {
                boolSuccess = false;
                throw (Ex);
            }

            // Reached only when nothing was thrown, so the result reflects the list count alone.
            return boolSuccess;
        }
    }
}
