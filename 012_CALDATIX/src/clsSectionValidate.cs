/*
 * Reports success only when rlsBLLMessage holds no messages, without reading the section row, so
 * the caller's earlier messages decide the result.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using BELNETIX;
using DraleRix;

namespace CALDATIX
{
    public class clsSectionValidate
    {
        public bool ValidateSection(dstSection.tblSectionRow vdrSection, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccessful = true;

            try
            {
                // One existing message is enough to fail; an empty list returns true.
                if (rlsBLLMessage.Count > 0)
                {
                    blnSuccessful = false;
                }
            }
            catch (SqlException SQLex)
            {
                blnSuccessful = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            return blnSuccessful;
        }
    }
}
