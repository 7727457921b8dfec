/*
 * Returns true only when rlsBLLMessage is empty. The row is not read, so the result depends only
 * on messages the caller has already gathered.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using BELNETIX;
using DraleRix;

namespace CALDATIX
{
    public class clsReportImportAnomalyValidate
    {
        public bool ValidateReportImportAnomaly(dstReportImportAnomaly.tblReportImportAnomalyRow vdrReportImportAnomaly, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccessful = true;

            try
            {
                // A null list throws at Count, and the handler below rethrows rather than
                // returning false.
                if (rlsBLLMessage.Count > 0)
                {
                    blnSuccessful = false;
                }
            }
            catch (SqlException SQLex)
            {
                blnSuccessful = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            return blnSuccessful;
        }
    }
}
