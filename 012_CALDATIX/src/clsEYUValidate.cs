/*
 * Validation hook for an EYU row whose verdict rests only on the message list passed in: an empty
 * list gives true, and any entry gives false.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Windows.Forms;
using DraleRix;
using BELNETIX;
using CALLENEX;
using Newtonsoft.Json;

namespace CALDATIX
{
    public class clsEYUValidate

    {
        public bool ValidateEYU(dstEYU.tblEYURow vdrEYU,
             ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;

            try
            {
                // The row is not read. Example: a list already holding one message yields false,
                // and an empty list yields true.
                if (rlsBLLMessage.Count > 0)
                {
                    blnRtn = false;
                }

            }
            catch (SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
            }
            catch (Exception Exc)
            {
                blnRtn = false;
                throw Exc;
            }

            return blnRtn;
        }
    }
}
