using System;
using BELNETIX;
using System.Collections.Generic;
using System.Data.SqlClient;

namespace CALDATIX
{
    public class clsTempP14P60NIValidate
    {
        /// <summary>
        /// Passes only when rlsBLLMessage is empty on entry. Any message already in the list, even
        /// from an earlier check, makes this return false. The row fields are not checked here.
        /// </summary>
        public bool ValidateTempP14P60NI(dstTempP14P60NI.tblTempP14P60NIRow vdrTempP14P60NI, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool weConitnue = true;

            try
            {
                if (rlsBLLMessage.Count > 0)
                {
                    weConitnue = false;
                }
            }


            catch (SqlException ex)
            {
                weConitnue = false;
                throw (ex);
            }
            catch (Exception ex)
            {
                weConitnue = false;
                throw (ex);
            }

            return weConitnue;
        }
    }
}
