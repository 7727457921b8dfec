/*
 * Validates a tblAccountCompany row by checking only the shared message list: an empty list means
 * valid, and any entry means invalid.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    public class clsAccountCompanyValidate
    {
        public Boolean ValidateAccountCompany
              (
               dstAccountCompany.tblAccountCompanyRow 
               vdrAccountCompany, 
               ref List<clsBLLMessage> rlsBLLMessage
              )
        {
            Boolean blnSuccessful = true;

            try
            {
                #region Field Specific Error Override Validation

                // A null list throws here, and the exception is rethrown from the general catch
                // rather than turned into a false result, so callers must pass a list.
                if(rlsBLLMessage.Count > 0)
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
