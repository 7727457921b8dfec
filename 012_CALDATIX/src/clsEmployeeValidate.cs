/*
 * Acts as a validation step for an Employee row that checks no fields of its own: it passes only
 * when the caller's message list is empty.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using System.Data.SqlClient;
using BELNETIX;
using DraleRix;

namespace CALDATIX
{
    public class clsEmployeeValidate
    {
        public Boolean ValidateEmployee
              (
               dstEmployee.tblEmployeeRow vdrEmployee,
               ref List<clsBLLMessage> rlsBLLMessage
              )
        {
            Boolean blnSuccessful = true;

            try
            {
                #region Field Specific Error Override Validation

                // A non-empty list, for example one still holding messages from a previous
                // operation, makes this return false. A null list throws at Count, and the
                // exception is rethrown.
                if (rlsBLLMessage.Count > 0)
                {
                    blnSuccessful = false;
                }
                #endregion

            }

            catch (SqlException e)
            {
                blnSuccessful = false; throw e;
            }
            catch (Exception e)
            {
                blnSuccessful = false; throw e;
            }

            return blnSuccessful;
        }

    }
}
