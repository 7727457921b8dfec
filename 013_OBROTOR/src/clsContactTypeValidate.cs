/*
 * Gives true for an empty message list and false when it already holds entries; the row itself is
 * not examined. A null list throws, and that exception reaches the caller.
 */
using System;

namespace OBROTOR
{
    public class clsContactTypeValidate
    {
        public bool ValidateContactType(QUAVOLIX.Datasets.Standard.dstContactType.tblContactTypeRow vdrContactType, ref System.Collections.Generic.List<clsBLLMessage> rlsBLLError)
        {
            bool blnReturnValue = true;

            try
            {
                if (rlsBLLError.Count > 0)
                {
                    blnReturnValue = false;
                }
            }
            catch (System.Data.SqlClient.SqlException sqlex)
            {
                blnReturnValue = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }

            return blnReturnValue;
        }
    }
}
