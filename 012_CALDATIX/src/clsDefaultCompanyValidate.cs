using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using BELNETIX;
using System.Transactions;

namespace CALDATIX
{
    /// <summary>
    /// Validator for company default rows; it makes no checks on the row's own fields.
    /// </summary>
    public class clsDefaultCompanyValidate
    {
        public Boolean ValidateDefaultCompany(dstDefaultCompany.tblDefaultCompanyRow vdrDefaultCompany, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnOK = true;

            try
            {
                // Fails when any message is already in the list, including messages left from
                // earlier calls, so the caller must clear the list to get a pass.
                if (rlsBLLMessage.Count > 0)
                {
                    blnOK = false;
                }
            }
            catch (SqlException SQLExcep)
            {
                blnOK = false;
                throw SQLExcep; // rethrow to enable higher levels to process it
            }
            catch (Exception Excp)
            {
                blnOK = false;
                throw Excp; // rethrow to enable higher levels to process it
            }
            return blnOK;
        } // end ValidateDefaultCompany

    }
}
