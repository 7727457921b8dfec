/*
 * Gives the pass or fail decision for a BACS file format lookup row from the message list alone.
 * An empty list means true, and a list with entries means false; the list is not changed.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Windows.Forms;
using BELNETIX;

namespace CALDATIX
{
    public class clsLUBACSFileFormatValidate
    {
        public bool ValidateLUBACSFileFormat(dstLUBACSFileFormat.tblLUBACSFileFormatRow vdrLUBACSFileFormat, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            try
            {
                //Test for messages

                if (rlsBLLMessage.Count > 0)
                {
                    // With three messages already collected, for instance, the result is false.
                    // The caller still holds those messages to show.
                    blnReturn = false;
                }
            }
            catch (SqlException eobjErr)
            {
                blnReturn = false;
                throw eobjErr;
            }
            catch (Exception eobjErr)
            {
                blnReturn = false;
                throw eobjErr;
            }

            return blnReturn;
        }
    }
}
