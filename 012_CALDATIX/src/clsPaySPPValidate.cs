/*
 * Validates a pay SPP row by checking only the message list passed in, never the row itself.
 */
using System;
using System.Collections.Generic;
using BELNETIX;
using DraleRix;
using System.Data.SqlClient;


namespace CALDATIX
{
    public class clsPaySPPValidate
    {
        public bool ValidatePaySPP(BELNETIX.dstPaySPP.tblPaySPPRow vdrPaySPP, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRVal = true;

            try
            {
                // Any message already in the list gives false; an empty list keeps true.
                if (rlsBLLMessage.Count > 0)
                {
                    blnRVal = false;
                }
            }
            catch (SqlException err)
            {
                blnRVal = false;
                throw err;
            }
            catch (Exception err)
            {
                blnRVal = false;
                throw err;
            }
            return blnRVal;
        }

    }
}
