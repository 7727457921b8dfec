/*
 * Validates a location row before it is written, but never examines the row's fields; the result
 * depends only on whether rlsBLLMessage already holds entries.
 */
using System.Data.SqlClient;
using System.Collections.Generic;
using BELNETIX;
namespace CALDATIX
{
    // Begin Class clsLocationValidate
    public class clsLocationValidate
    {
        public bool ValidateLocation(dstLocation.tblLocationRow vdrLocation, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool fblnResult = true;
            try
            {
                // Any message already in the list, even one from earlier, gives false; a null list
                // makes Count throw, which is rethrown.
                if (rlsBLLMessage.Count > 0)
                {
                    fblnResult = false;
                }
            }
            catch (SqlException SQLex)
            {
                fblnResult = false;
                throw SQLex;
            }
            catch (System.Exception ex)
            {
                fblnResult = false;
                throw ex;
            }
            return fblnResult;
        }
    }
    // End Class clsLocationValidate
}
