/*
 * Reports whether a tax district row passes validation, judged only by the caller's message list;
 * any exception raised during the check is rethrown to the caller.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;

namespace CALDATIX
{
    public class clsTaxDistrictValidate
    {
        public bool ValidateTaxDistrict(BELNETIX.dstTaxDistrict.tblTaxDistrictRow vdrTaxDistrict,
                                      ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;

            try
            {
                // The row is not read. An empty list gives true, and a list already holding, say,
                // two messages gives false. A null list throws, and that exception is rethrown.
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
