/*
 * Validates a pension export detail row from the caller's message list alone. The row itself is
 * never read.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;

using BELNETIX;
using CALDATIX;

namespace CALDATIX
{
    public class clsPensionExportDetailValidate
    {
        public Boolean ValidatePensionExportDetail(dstPensionExportDetail.tblPensionExportDetailRow vdrPensionExportDetail, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnReturn = true;

            try
            {
                // Even one message already in the list, for example from an earlier check, gives
                // false, and an empty list gives true. A null list throws, and the exception is
                // rethrown.
                if (rlsBLLMessage.Count > 0)
                {
                    blnReturn = false;
                }
            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnReturn = false;
                throw e;
            }

            return blnReturn;
        }
    }
}
