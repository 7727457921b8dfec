/*
 * Validator for a TempP14P60NI row that looks only at the incoming message list and never reads
 * the row's fields.
 */
using System;
using BELNETIX;
using System.Collections.Generic;
using System.Data.SqlClient;

namespace CALDATIX
{
    public class clsTempP14P60NIValidate
    {
        public bool ValidateTempP14P60NI(dstTempP14P60NI.tblTempP14P60NIRow vdrTempP14P60NI, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;

            try
            {
                // Returns false whenever the caller's list already holds any message on entry; an
                // empty list gives true.
                if (rlsBLLMessage.Count > 0)
                {
                    blnReturn = false;
                }
            }


            catch (SqlException ex)
            {
                blnReturn = false;
                throw (ex);
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw (ex);
            }

            return blnReturn;
        }
    }
}
