/*
 * Business-layer check for a notification update row that looks only at the shared message list.
 * It returns true when rlsBLLMessage is empty and false as soon as it holds any message, whoever
 * added it.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Windows.Forms;
using BELNETIX;

namespace CALDATIX
{
    public class clsNotificationUpdateValidate
    {
        public bool ValidateNotificationUpdate(
            dstNotificationUpdate.tblNotificationUpdateRow vdrNotificationUpdate
            , ref List<clsBLLMessage> rlsBLLMessage
            )
        {
            bool lblnResult = true;

            try
            {
                if (rlsBLLMessage.Count > 0)
                {
                    lblnResult = false;
                }
            }
            catch (SqlException Ex)
            {
                lblnResult = false;
                throw Ex;
            }
            catch (Exception Ex)
            {
                lblnResult = false;
                // A null rlsBLLMessage surfaces here as the exception from the Count read and goes
                // back to the caller.
                throw Ex;
            }

            return lblnResult;
        }

    }

}
