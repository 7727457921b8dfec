/*
 * Reports whether a variant row passes validation, judged only by the caller's message list; any
 * exception during the check is rethrown.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;

namespace CALDATIX
{
    public class clsVariantValidate
    {
        public bool ValidateVariant(BELNETIX.dstVariant.tblVariantRow vdrVariant,
                                      ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;

            try
            {
                // The row is not read. An empty list gives true, and three prior messages give
                // false. A null list throws, and the exception is rethrown.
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
