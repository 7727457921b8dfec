/*
 * Decides whether a LUAEOIssuingBody row may proceed from the message list alone. No field of the
 * row is tested and nothing is added to rlsBLLMessage, so one earlier message (Count 1) gives
 * false and an empty list gives true.
 */
#region Using Directives

using System;
using System.Collections.Generic;
using BELNETIX;

#endregion

// ReSharper disable RedundantVerbatimPrefix

namespace CALDATIX
{
    public class clsLUAEOIssuingBodyValidate
    {
        public bool ValidateLUAEOIssuingBody(dstLUAEOIssuingBody.tblLUAEOIssuingBodyRow vdrLUAEOIssuingBody, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;

            try
            {
                if (rlsBLLMessage.Count > 0)
                {
                    blnReturn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (System.Exception e)
            {
                blnReturn = false;
                throw e;
            }

            return blnReturn;
        }
    }
}
