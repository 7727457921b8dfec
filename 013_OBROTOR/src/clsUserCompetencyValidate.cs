/*
 * Approves a user-competency row for insertion when the caller's message list is empty and rejects
 * it once any message is present. The row's columns are not examined, so the result mirrors the
 * list's state.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;

namespace OBROTOR
{
    public class clsUserCompetencyValidate
    {
        public bool ValidateUserCompetency(QUAVOLIX.Datasets.Standard.dstUserCompetency.tblUserCompetencyRow vdrUserCompetency,
                                      ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;

            try
            {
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
