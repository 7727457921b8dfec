/*
 * Validation gate called by clsPayAbsence before inserts and updates: it returns false when the
 * message list already holds any entry and true when the list is empty, and it adds no messages
 * itself.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using BELNETIX;
using DraleRix;

namespace CALDATIX
{
    public class clsPayAbsenceValidate
    {
        public bool ValidatePayAbsence(dstPayAbsence.tblPayAbsenceRow vdrPayAbsence, ref List<clsBLLMessage> rlsBLLMessage)
        {

            bool lflgSuccessBln = true;

            try
            {

                // A null rlsBLLMessage throws here, and the catch rethrows it.
                if (rlsBLLMessage.Count > 0)
                {
                    lflgSuccessBln = false;
                }

            }

            catch (SqlException e)
            {
                lflgSuccessBln = false;
                throw e;
            }

            catch (Exception F)
            {
                lflgSuccessBln = false;
                throw F;
            }

            return lflgSuccessBln;

        }

    }
}
